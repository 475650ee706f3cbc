Public Class MainForm

  Dim FORM_PRINCIPAL As MainForm
  Dim COMMON As MainForm5
  Dim ICs As MainForm3
  Dim TAB_CREDITO As Boolean
  Dim TAB_DESP As Boolean
  Dim TAB_LIC As Boolean
  Dim EXPORTANDO As Boolean
  Dim VARIAS_LICS As Boolean
  Dim VARIOS_DESPS As Boolean
  Dim ARRAY_LICS(,) As String = New String(,) {}
  Dim LIC, VALOR, RTI, [SUB], CUSTOMIZADO, MEDIA As String
  Dim INI_VALOR As Integer
  Dim CAT_DESP As String
  Dim ARRAY_CAT_DESP() As String = New String() {}
  Dim cat_BMP As Single
  Dim CAT_FIM As Single
  Dim CATEGORIA As String
  Dim INI_LIC, FIM_LIC As Single
  Dim TOTAL_COL As Integer
  Dim RTI_CRED As String
  Dim COLUNA As Integer
  Dim FIM_PRGS As Single
  Dim FORM_AVISO As New MainForm4
  Dim IC_ATUAL As String
  Dim ICs_POR_CAT As Integer
  Dim TOT_INS As Integer
  Dim CONT_AUX As Integer
  Dim ARRAY_AUX() As String
  Dim TEXTO_1, TEXTO_2, TEXTO_3, TEXTO_4, TEXTO_5 As String
  Dim IND_AUX As Integer
  Dim MATRIZ_FERRAMENTA As Boolean = False
  Dim FORM_2 As MainForm2
  Dim FORM_6 As MainForm6
  Dim PLANILHA As SpreadsheetForm
  Dim FORM_AT As MainForm8
  Dim FORM_AU As MainForm9
  Dim FORM_B As SpreadEditorForm
  ' Set when a screen opened from here takes over, so closing does not also open the menu.
  Dim OUTRA_TELA As Boolean
  Friend Shared _debugMode As Boolean

  Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    AddHandler ActionButton.Click, AddressOf ActionButton_Click
    AddHandler FilterInput.Enter, AddressOf TextBox_Enter
    AddHandler PathInput.Enter, AddressOf TextBox_Enter
    AddHandler CancelAction.Click, AddressOf CancelAction_Click
    AddHandler BrowseAction.Click, AddressOf BrowseAction_Click
    AddHandler ExitAction.Click, AddressOf ExitAction_Click
    AddHandler DeleteAction.Click, AddressOf DeleteAction_Click
    AddHandler ScanAction.Click, AddressOf ScanAction_Click
    AddHandler HelpAction.Click, AddressOf HelpAction_Click
    AddHandler Me.FormClosed, AddressOf MainForm_FormClosed
    AddHandler Me.FormClosing, AddressOf MainForm_FormClosing
    AddHandler Me.Load, AddressOf MainForm_Load
  End Sub


  Private Sub Export_Error_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
    ' Tag holding this marker value resets TAB_LIC. Tag is cleared right after, so the reset
    ' happens only on the first activation after the marker is set.
    If Me.Tag.ToString() = CStr(StringTable.ReadText8788Length8()) Then
      TAB_LIC = False
    End If
    Me.Tag = ""

  End Sub

  Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' The boxes are filled while Tag holds the marker, so filling them marks nothing changed.
    Me.Tag = CStr(StringTable.ReadText8788Length8())
    AppSettings.RestoreForm(Me, CStr(StringTable.ReadText5474Length22()), CStr(StringTable.ReadText5208Length16()))
    PathInput.Text = AppSettings.ProjectInfo.PathPrefix
    FilterInput.Text = AppSettings.ProjectInfo.ProjectName
  End Sub

  Private Sub MainForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
    ' A running job is stopped through Escape or CancelAction, never by closing.
    If EXPORTANDO Then
      e.Cancel = True
      Exit Sub
    End If
    ' Leaving goes back to the menu unless a screen opened from here has taken over.
    If Not OUTRA_TELA Then
      If ICs Is Nothing OrElse ICs.IsDisposed Then ICs = New MainForm3
      ICs.Show()
    End If
  End Sub

  Private Sub MainForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
    AppSettings.SaveSetting(Me.Name, CStr(StringTable.ReadText5474Length22()), Me.WindowState.ToString())
    ' Bounds are saved only in the Normal state, so a maximized size never replaces them.
    If Me.WindowState = FormWindowState.Normal Then
      AppSettings.SaveSetting(Me.Name, CStr(StringTable.ReadText5208Length16()), AppSettings.GetFormBounds(Me))
    End If
  End Sub

#Region "Fechar pelo teclado"
  Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
      Case Keys.F1
        ' Help opens only when no export is running (EXPORTANDO) and no job is running (JobRunning).
        If EXPORTANDO = False Then
          If Not GridCalculator.JobRunning Then AppSettings.ShowHelp()
        End If
      Case Keys.Escape
        ' While a job runs, Escape never closes the form. Yes sets StopRequested, which asks the job to
        ' stop.
        If EXPORTANDO Then
          If MessageBox.Show(CStr(StringTable.TextAt8666Len42()), CStr(StringTable.TextAt8226Len22()), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            GridCalculator.StopRequested = True
          End If
        Else
          If GridCalculator.JobRunning Then
            If MessageBox.Show(CStr(StringTable.TextAt1552Len38()), CStr(StringTable.TextAt1132Len18()), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
              GridCalculator.StopRequested = True
            End If
          Else
            ' While the extension list is open, Escape only clears the open flag. The form closes
            ' on a later Escape.
            If MATRIZ_FERRAMENTA Then
              MATRIZ_FERRAMENTA = False
            Else
              Me.Close()
            End If
          End If
        End If
    End Select
  End Sub
#End Region

  Private Sub PathInput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathInput.TextChanged
    ' Edits made while Tag holds the marker value leave DataChanged unchanged. Any other edit to
    ' the path sets DataChanged.
    If Me.Tag.ToString() <> CStr(StringTable.ReadText8788Length8()) Then
      AppSettings.DataChanged = True
    End If
    ' The path box holds the folder the project lives in.
    AppSettings.ProjectInfo.PathPrefix = PathInput.Text
  End Sub

  Private Sub FilterInput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterInput.TextChanged
    ' Same rule as the path box: edits made while Tag holds the marker value don't set DataChanged.
    If Me.Tag.ToString() <> CStr(StringTable.ReadText8788Length8()) Then
      AppSettings.DataChanged = True
    End If
    ' The filter box holds the project's name.
    AppSettings.ProjectInfo.ProjectName = FilterInput.Text
  End Sub

  Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    CType(sender, TextBox).SelectAll()
  End Sub

  Private Sub BrowseAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' The path box takes the folder of the chosen file.
    If SourceDialog.ShowDialog() = DialogResult.OK Then
      PathInput.Text = IO.Path.GetDirectoryName(SourceDialog.FileName)
    End If
  End Sub

  Private Sub CopiarArquivosBase()
    ' SetSetting runs on DataPath before any file is copied.
    AppSettings.SetSetting(AppSettings.DataPath, False)
    Dim destino, arquivo, pasta, origem As String
    pasta = AppSettings.ProjectInfo.PathPrefix & AppSettings.ProjectInfo.Folder & CStr(StringTable.ReadText2068Length10()) & AppSettings.ProjectInfo.ProjectName & CStr(StringTable.ReadText768Length10())
    ScanProgress.Value = 0
    ScanProgress.Maximum = IO.Directory.GetFiles(pasta).Length
    ' Dir keeps one shared search state. Each Dir() call continues this search, so calling
    ' Dir(path) anywhere inside the loop would restart it.
    arquivo = Dir(pasta, FileAttribute.Normal)
    Do While arquivo <> ""
      ' Each file shows in StatusText and ScanProgress; DoEvents lets Escape and CancelAction ask
      ' to stop, and a stop ends the copy.
      StatusText.Text = arquivo
      ScanProgress.PerformStep()
      Application.DoEvents()
      If GridCalculator.StopRequested Then Exit Do
      ' These two names are always skipped. Every other file in the folder is copied under the
      ' AppSettings.DataPath prefix.
      If arquivo <> CStr(StringTable.ReadText768Length2()) And arquivo <> CStr(StringTable.ReadText3954Length4()) Then
        origem = AppSettings.ProjectInfo.PathPrefix & AppSettings.ProjectInfo.Folder & CStr(StringTable.ReadText2068Length10()) & AppSettings.ProjectInfo.ProjectName & CStr(StringTable.ReadText768Length10()) & arquivo
        destino = AppSettings.DataPath & arquivo
        FileCopy(origem, destino)
      End If
      arquivo = Dir()
    Loop
  End Sub

  Private Function ExisteArquivoFiltrado() As Boolean
    ExisteArquivoFiltrado = True
    Dim arquivo, pasta As String
    Dim achou As Boolean = False
    pasta = AppSettings.ProjectInfo.PathPrefix & AppSettings.ProjectInfo.Folder & CStr(StringTable.ReadText2068Length10()) & AppSettings.ProjectInfo.ProjectName & CStr(StringTable.ReadText768Length10())
    arquivo = Dir(pasta, FileAttribute.Normal)
    Do While arquivo <> ""
      ' A file counts only if one of the three texts appears anywhere in its name. The loop stops
      ' at the first match, so the result is False when the folder is empty.
      If (arquivo <> CStr(StringTable.ReadText768Length2()) And arquivo <> CStr(StringTable.ReadText3954Length4())) AndAlso (InStr(arquivo, CStr(StringTable.ReadText376Length12())) > 0 Or InStr(arquivo, CStr(StringTable.ReadText230Length12())) > 0 Or InStr(arquivo, CStr(StringTable.ReadText162Length12())) > 0) Then
        achou = True
        Exit Do
      End If
      arquivo = Dir()
    Loop
    ExisteArquivoFiltrado = achou
  End Function

  Private Function ExisteArquivo() As Boolean
    ExisteArquivo = True
    Dim arquivo, pasta As String
    Dim achou As Boolean = False
    pasta = AppSettings.ProjectInfo.PathPrefix & AppSettings.ProjectInfo.Folder & CStr(StringTable.ReadText2068Length10()) & AppSettings.ProjectInfo.ProjectName & CStr(StringTable.ReadText768Length10())
    arquivo = Dir(pasta, FileAttribute.Normal)
    Do While arquivo <> ""
      ' This is true for any file except the two skipped names.
      If arquivo <> CStr(StringTable.ReadText768Length2()) And arquivo <> CStr(StringTable.ReadText3954Length4()) Then
        achou = True
        Exit Do
      End If
      arquivo = Dir()
    Loop
    ExisteArquivo = achou
  End Function

  Private Sub ScanAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' The data screen of the chosen menu opens modally, with the Tag its Shown loads on.
    Dim tela As Form = Nothing
    Select Case AppSettings.SelectedMenu
      Case 1
        FORM_AT = New MainForm8
        tela = FORM_AT
      Case 2
        FORM_AU = New MainForm9
        FORM_AU.Tag = "CalcFlag"
        tela = FORM_AU
      Case 3
        FORM_B = New SpreadEditorForm
        FORM_B.Tag = CStr(StringTable.ReadText8788Length8())
        tela = FORM_B
    End Select
    tela.ShowDialog()
    tela.Dispose()
  End Sub

  Private Sub ActionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' While the job runs, Escape and CancelAction ask to stop it and closing is refused.
    EXPORTANDO = True
    GridCalculator.JobRunning = True
    GridCalculator.StopRequested = False
    If ExisteArquivoFiltrado() Then CopiarArquivosBase()
    EXPORTANDO = False
    GridCalculator.JobRunning = False
    If GridCalculator.StopRequested Then Exit Sub

    ' The table editor of the chosen menu takes over; the marker in its Tag makes it load the table.
    Dim tela As Form = Nothing
    Select Case AppSettings.SelectedMenu
      Case 1
        FORM_2 = New MainForm2
        tela = FORM_2
      Case 2
        FORM_6 = New MainForm6
        tela = FORM_6
      Case 3
        PLANILHA = New SpreadsheetForm
        tela = PLANILHA
    End Select
    tela.Tag = CStr(StringTable.ReadText8788Length8())
    tela.Show()
    OUTRA_TELA = True
    Me.Close()
  End Sub

  Private Sub DeleteAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' CleanupForm works on the project's files, so it opens only when the project holds any.
    If Not ExisteArquivo() Then
      StatusText.Text = CStr(StringTable.TextAt17246Len86())
      Exit Sub
    End If
    Dim limpeza As New CleanupForm
    limpeza.Show()
    OUTRA_TELA = True
    Me.Close()
  End Sub

  Private Sub CancelAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' During a job this asks to stop it, as Escape does.
    If EXPORTANDO Then Form_KeyDown(sender, New KeyEventArgs(Keys.Escape))
  End Sub

  Private Sub ExitAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Me.Close()
  End Sub

  Private Sub HelpAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    AppSettings.ShowHelp()
  End Sub

#Region "Controles para multiselecao"
  Private Sub ExtensionPicker_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtensionPicker.DropDown
    ' This flag is true only while the list is open. It is cleared again on close.
    MATRIZ_FERRAMENTA = True
  End Sub
  Private Sub ExtensionPicker_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtensionPicker.DropDownClosed
    MATRIZ_FERRAMENTA = False
  End Sub
#End Region

  Private Sub HintCaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HintCaption.Click
  End Sub

End Class
