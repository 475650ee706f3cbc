<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelpForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HelpForm))
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.OuterPanel = New System.Windows.Forms.Panel()
        Me.InnerPanel = New System.Windows.Forms.Panel()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.BodyLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.IconBox = New System.Windows.Forms.PictureBox()
        Me.DetailsTextBox = New System.Windows.Forms.TextBox()
        Me.OuterPanel.SuspendLayout()
        Me.InnerPanel.SuspendLayout()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TitleLabel.Location = New System.Drawing.Point(52, 60)
        Me.TitleLabel.Name = "Label2"
        Me.TitleLabel.Size = New System.Drawing.Size(297, 28)
        Me.TitleLabel.TabIndex = 1
        Me.TitleLabel.Text = "好用的分析软件，肯定少不了MicroSoft Office的 Excel .Net"
        '
        'CloseButton
        '
        Me.CloseButton.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(362, 358)
        Me.CloseButton.Name = "Button1"
        Me.CloseButton.Size = New System.Drawing.Size(100, 26)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "确定"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MessageLabel.ForeColor = System.Drawing.Color.White
        Me.MessageLabel.Location = New System.Drawing.Point(190, 165)
        Me.MessageLabel.Name = "Label4"
        Me.MessageLabel.Size = New System.Drawing.Size(91, 24)
        Me.MessageLabel.TabIndex = 3
        Me.MessageLabel.Text = "版本 6.0.5"
        Me.MessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OuterPanel
        '
        Me.OuterPanel.BackColor = System.Drawing.Color.Cyan
        Me.OuterPanel.Controls.Add(Me.InnerPanel)
        Me.OuterPanel.Location = New System.Drawing.Point(0, 0)
        Me.OuterPanel.Name = "Panel1"
        Me.OuterPanel.Size = New System.Drawing.Size(470, 210)
        Me.OuterPanel.TabIndex = 0
        '
        'InnerPanel
        '
        Me.InnerPanel.BackColor = System.Drawing.Color.Black
        Me.InnerPanel.Controls.Add(Me.StatusLabel)
        Me.InnerPanel.Controls.Add(Me.MessageLabel)
        Me.InnerPanel.Controls.Add(Me.TitleLabel)
        Me.InnerPanel.Controls.Add(Me.BodyLabel)
        Me.InnerPanel.Controls.Add(Me.HeaderLabel)
        Me.InnerPanel.Controls.Add(Me.IconBox)
        Me.InnerPanel.Location = New System.Drawing.Point(5, 4)
        Me.InnerPanel.Name = "Panel2"
        Me.InnerPanel.Size = New System.Drawing.Size(460, 200)
        Me.InnerPanel.TabIndex = 0
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(201, 129)
        Me.StatusLabel.Name = "Label5"
        Me.StatusLabel.Size = New System.Drawing.Size(69, 28)
        Me.StatusLabel.TabIndex = 5
        Me.StatusLabel.Text = "示例作者"
        Me.StatusLabel.Visible = False
        '
        'BodyLabel
        '
        Me.BodyLabel.AutoSize = True
        Me.BodyLabel.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BodyLabel.ForeColor = System.Drawing.Color.White
        Me.BodyLabel.Location = New System.Drawing.Point(321, 100)
        Me.BodyLabel.Name = "Label3"
        Me.BodyLabel.Size = New System.Drawing.Size(131, 24)
        Me.BodyLabel.TabIndex = 2
        Me.BodyLabel.Text = "2007.01.05"
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = True
        Me.HeaderLabel.Font = New System.Drawing.Font("宋体", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.HeaderLabel.Location = New System.Drawing.Point(48, 10)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(352, 55)
        Me.HeaderLabel.TabIndex = 0
        Me.HeaderLabel.Text = ""
        '
        'IconBox
        '
        Me.IconBox.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.IconBox.Location = New System.Drawing.Point(10, 20)
        Me.IconBox.Name = "PictureBox1"
        Me.IconBox.Size = New System.Drawing.Size(32, 32)
        Me.IconBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.IconBox.TabIndex = 2
        Me.IconBox.TabStop = False
        '
        'DetailsTextBox
        '
        Me.DetailsTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.DetailsTextBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DetailsTextBox.Location = New System.Drawing.Point(12, 216)
        Me.DetailsTextBox.Multiline = True
        Me.DetailsTextBox.Name = "TextBox1"
        Me.DetailsTextBox.ReadOnly = True
        Me.DetailsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.DetailsTextBox.Size = New System.Drawing.Size(450, 136)
        Me.DetailsTextBox.TabIndex = 1
        Me.DetailsTextBox.Text = "特别申明： 出于学习之目的，大量参考了 示例插件，以上插件系本公司花费近两年时间开发，编程近五十万行。凡抄袭采用、照搬Copy成份者定将追究责任。未经许可请勿擅自拷贝、转让" & _
    "转载、修改、传播。 "
        '
        'HelpForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 389)
        Me.Controls.Add(Me.DetailsTextBox)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.OuterPanel)
        Me.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "关于"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "关于"
        Me.OuterPanel.ResumeLayout(False)
        Me.InnerPanel.ResumeLayout(False)
        Me.InnerPanel.PerformLayout()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents OuterPanel As System.Windows.Forms.Panel
    Friend WithEvents InnerPanel As System.Windows.Forms.Panel
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents IconBox As System.Windows.Forms.PictureBox
    Friend WithEvents BodyLabel As System.Windows.Forms.Label
    Friend WithEvents DetailsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
End Class
