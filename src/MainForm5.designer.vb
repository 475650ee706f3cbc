<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm5
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.FirstCombo = New System.Windows.Forms.ComboBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.SecondCombo = New System.Windows.Forms.ComboBox
        Me.SourceGroup = New System.Windows.Forms.GroupBox
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.AmountTextBox = New System.Windows.Forms.TextBox
        Me.ExtraGroup = New System.Windows.Forms.GroupBox
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ItemList = New System.Windows.Forms.ListBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.CancelButton = New System.Windows.Forms.Button
        Me.OptionsGroup.SuspendLayout()
        Me.SourceGroup.SuspendLayout()
        Me.ExtraGroup.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        Me.Tag = ""
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(112, 19)
        Me.TextBox1.TabIndex = 0
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(132, 20)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(112, 19)
        Me.TextBox2.TabIndex = 1
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(252, 20)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(112, 19)
        Me.TextBox3.TabIndex = 2
        '
        'FirstCombo
        '
        Me.FirstCombo.Location = New System.Drawing.Point(372, 20)
        Me.FirstCombo.Name = "FirstCombo"
        Me.FirstCombo.Size = New System.Drawing.Size(112, 20)
        Me.FirstCombo.TabIndex = 3
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(12, 48)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(112, 19)
        Me.TextBox4.TabIndex = 4
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(132, 48)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(112, 19)
        Me.TextBox5.TabIndex = 5
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(252, 48)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(112, 19)
        Me.TextBox6.TabIndex = 6
        '
        'SecondCombo
        '
        Me.SecondCombo.Location = New System.Drawing.Point(372, 48)
        Me.SecondCombo.Name = "SecondCombo"
        Me.SecondCombo.Size = New System.Drawing.Size(112, 20)
        Me.SecondCombo.TabIndex = 7
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.Add(Me.TextBox1)
        Me.OptionsGroup.Controls.Add(Me.TextBox2)
        Me.OptionsGroup.Controls.Add(Me.TextBox3)
        Me.OptionsGroup.Controls.Add(Me.FirstCombo)
        Me.OptionsGroup.Controls.Add(Me.TextBox4)
        Me.OptionsGroup.Controls.Add(Me.TextBox5)
        Me.OptionsGroup.Controls.Add(Me.TextBox6)
        Me.OptionsGroup.Controls.Add(Me.SecondCombo)
        Me.OptionsGroup.Location = New System.Drawing.Point(12, 12)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Size = New System.Drawing.Size(496, 80)
        Me.OptionsGroup.TabIndex = 0
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "OptionsGroup"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(12, 20)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(232, 19)
        Me.NameTextBox.TabIndex = 0
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(252, 20)
        Me.AmountTextBox.Name = "AmountTextBox"
        Me.AmountTextBox.Size = New System.Drawing.Size(112, 19)
        Me.AmountTextBox.TabIndex = 1
        '
        'SourceGroup
        '
        Me.SourceGroup.Controls.Add(Me.NameTextBox)
        Me.SourceGroup.Controls.Add(Me.AmountTextBox)
        Me.SourceGroup.Location = New System.Drawing.Point(12, 98)
        Me.SourceGroup.Name = "SourceGroup"
        Me.SourceGroup.Size = New System.Drawing.Size(496, 52)
        Me.SourceGroup.TabIndex = 1
        Me.SourceGroup.TabStop = False
        Me.SourceGroup.Text = "SourceGroup"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(12, 20)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(112, 19)
        Me.TextBox9.TabIndex = 0
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(132, 20)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(112, 19)
        Me.TextBox10.TabIndex = 1
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(252, 20)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(112, 19)
        Me.TextBox11.TabIndex = 2
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(372, 20)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(112, 20)
        Me.ComboBox3.TabIndex = 3
        '
        'ExtraGroup
        '
        Me.ExtraGroup.Controls.Add(Me.TextBox9)
        Me.ExtraGroup.Controls.Add(Me.TextBox10)
        Me.ExtraGroup.Controls.Add(Me.TextBox11)
        Me.ExtraGroup.Controls.Add(Me.ComboBox3)
        Me.ExtraGroup.Location = New System.Drawing.Point(12, 156)
        Me.ExtraGroup.Name = "ExtraGroup"
        Me.ExtraGroup.Size = New System.Drawing.Size(496, 52)
        Me.ExtraGroup.TabIndex = 2
        Me.ExtraGroup.TabStop = False
        Me.ExtraGroup.Text = "ExtraGroup"
        '
        'ItemList
        '
        Me.ItemList.Location = New System.Drawing.Point(12, 20)
        Me.ItemList.Name = "ItemList"
        Me.ItemList.ItemHeight = 12
        Me.ItemList.Size = New System.Drawing.Size(352, 88)
        Me.ItemList.TabIndex = 0
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(372, 20)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(112, 19)
        Me.TextBox8.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ItemList)
        Me.GroupBox3.Controls.Add(Me.TextBox8)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 214)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(496, 116)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(408, 338)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(100, 28)
        Me.CancelButton.TabIndex = 4
        Me.CancelButton.Text = "CancelButton"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'MainForm5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 378)
        Me.Controls.Add(Me.OptionsGroup)
        Me.Controls.Add(Me.SourceGroup)
        Me.Controls.Add(Me.ExtraGroup)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CancelButton)
        Me.Name = "MainForm5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MainForm5"
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        Me.SourceGroup.ResumeLayout(False)
        Me.SourceGroup.PerformLayout()
        Me.ExtraGroup.ResumeLayout(False)
        Me.ExtraGroup.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend WithEvents SourceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents TargetGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ModeRadioFour As System.Windows.Forms.RadioButton
    Friend WithEvents ModeRadioThree As System.Windows.Forms.RadioButton
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ExtraGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ItemList As System.Windows.Forms.ListBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ModeRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents ModeRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents FirstCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SecondCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
End Class
