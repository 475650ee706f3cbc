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
  Dim FORM_AT As at
  Dim FORM_AU As au
  Dim FORM_B As b
  Friend Shared _debugMode As Boolean

  Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    AddHandler ActionButton.Click, AddressOf Button6_Click
    AddHandler FilterInput.Enter, AddressOf TextBox_Enter
    AddHandler PathInput.Enter, AddressOf TextBox_Enter
    AddHandler CancelAction.Click, AddressOf Button5_Click
    AddHandler BrowseAction.Click, AddressOf Button4_Click
    AddHandler ExitAction.Click, AddressOf ExitAction_Click
    AddHandler DeleteAction.Click, AddressOf Button6_Click1
    AddHandler ScanAction.Click, AddressOf ScanAction_Click
    AddHandler HelpAction.Click, AddressOf Button7_Click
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
#Region "Fechar pelo teclado"
  Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
      Case Keys.F1
        ' Help opens only when no job is running and ef is not set.
        If EXPORTANDO = False Then
          If Not AppSettings.ef Then AppSettings.es()
        End If
      Case Keys.Escape
        ' While a job runs, Escape never closes the form. Yes sets em, which asks the job to stop.
        If EXPORTANDO Then
          If MessageBox.Show(CStr(StringTable.TextAt8666Len42()), CStr(StringTable.TextAt8226Len22()), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            AppSettings.em = True
          End If
        Else
          If AppSettings.ef Then
            Dim res_form As DialogResult = MessageBox.Show(CStr(StringTable.TextAt1552Len38()), CStr(StringTable.TextAt1132Len18()), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If res_form = DialogResult.Yes Then
              AppSettings.em = True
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

  Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathInput.TextChanged
    ' Edits made while Tag holds the marker value leave ek unchanged. Any other edit to the path
    ' sets ek.
    If Me.Tag.ToString() <> CStr(StringTable.ReadText8788Length8()) Then
      AppSettings.ek = True
    End If
  End Sub

  Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterInput.TextChanged
    ' Same rule as the path box: edits made while Tag holds the marker value don't set ek.
    If Me.Tag.ToString() <> CStr(StringTable.ReadText8788Length8()) Then
      AppSettings.ek = True
    End If
  End Sub

  Private Sub CopiarArquivosBase()
    ' eq runs on C before any file is copied.
    AppSettings.eq(AppSettings.C, False)
    Dim destino, arquivo, pasta, origem As String
    pasta = AppSettings.ei.ev & AppSettings.ei.eu & CStr(StringTable.ReadText2068Length10()) & AppSettings.ei.et & CStr(StringTable.ReadText768Length10())
    ' Dir keeps one shared search state. Each Dir() call continues this search, so calling
    ' Dir(path) anywhere inside the loop would restart it.
    arquivo = Dir(pasta, FileAttribute.Normal)
    Do While arquivo <> ""
      ' These two names are always skipped. Every other file in the folder is copied under the
      ' AppSettings.C prefix.
      If arquivo <> CStr(StringTable.ReadText768Length2()) And arquivo <> CStr(StringTable.ReadText3954Length4()) Then
        origem = AppSettings.ei.ev & AppSettings.ei.eu & CStr(StringTable.ReadText2068Length10()) & AppSettings.ei.et & CStr(StringTable.ReadText768Length10()) & arquivo
        destino = AppSettings.C & arquivo
        FileCopy(origem, destino)
      End If
      arquivo = Dir()
    Loop
  End Sub

  Private Function ExisteArquivoFiltrado() As Boolean
    ExisteArquivoFiltrado = True
    Dim arquivo, pasta As String
    Dim achou As Boolean = False
    pasta = AppSettings.ei.ev & AppSettings.ei.eu & CStr(StringTable.ReadText2068Length10()) & AppSettings.ei.et & CStr(StringTable.ReadText768Length10())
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
    pasta = AppSettings.ei.ev & AppSettings.ei.eu & CStr(StringTable.ReadText2068Length10()) & AppSettings.ei.et & CStr(StringTable.ReadText768Length10())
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

#Region "Controles para multiselecao"
  Private Sub ComboBox1_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtensionPicker.DropDown
    ' This flag is true only while the list is open. It is cleared again on close.
    MATRIZ_FERRAMENTA = True
  End Sub
  Private Sub Combobox1_DropClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtensionPicker.DropDownClosed
    MATRIZ_FERRAMENTA = False
  End Sub
#End Region

  Private Sub HintCaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HintCaption.Click
  End Sub

End Class
