''' <summary>
''' The inspection data MainForm9_Shown reads. Every file sits in the inspection folder,
''' SysDir.Drive &amp; SysDir.Root &amp; "kensa\" &amp; SysDir.Data: the parts list (buhin.dat), the
''' inspection lines (tenken.dat), both in ListFile's text format, and the binary files
''' ken&lt;n&gt;.dat or kendan&lt;n&gt;.dat, one per inspection, read as Ca.
''' </summary>
Partial Class MainForm9
    ''' <summary>
    ''' The inspection lines read by KensaTenkenData: column 0 the part code, column 1 the number n of
    ''' the inspection file the line belongs to. The k-th line of file n is counted in OTop(0, k).
    ''' </summary>
    Private TenkenRows(,) As String

    ''' <summary>
    ''' One inspection file, 12038 bytes, in the order MainForm9_Shown reads it. OTop(0, 0) is the
    ''' number of lines and OTop(0, k) the count inspected on line k.
    ''' </summary>
    Private Structure Ca
        Dim KAJU() As Short
        Dim KAGE() As Short
        Dim SKAGE() As Short
        Dim HEIGHT() As Short
        Dim SHAGESA() As Short
        Dim S() As Single
        Dim SkanagataIDX As Short
        Dim BkanagataIDX As Short
        Dim OTop(,) As Short
        Dim JunPaiIDX As Short
    End Structure

    ''' <summary>
    ''' The system folder, in the settings section SysDir. By default Drive and Data are empty and
    ''' Root is the data folder.
    ''' </summary>
    Private NotInheritable Class SysDir
        Shared ReadOnly Property Drive() As String
            Get
                Return AppSettings.GetSetting("SysDir", "Drive")
            End Get
        End Property

        Shared ReadOnly Property Root() As String
            Get
                Root = AppSettings.GetSetting("SysDir", "Root")
                If Root = "" Then Root = AppSettings.DataPath
            End Get
        End Property

        Shared ReadOnly Property Data() As String
            Get
                Return AppSettings.GetSetting("SysDir", "Data")
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A file in the inspection folder.
    ''' </summary>
    Private Shared Function KensaFile(ByVal name As String) As String
        Return SysDir.Drive & SysDir.Root & "kensa\" & SysDir.Data & name
    End Function

    ''' <summary>
    ''' Mode 0 reads the parts list into rows(column 0 to 5, row): part code, name, spec, quantity,
    ''' inspected count, stock; mode 1 writes it. No file: the parts list of the inspection folder.
    ''' </summary>
    Private Sub PartsFileIO(ByVal mode As Integer, ByRef rows(,) As String, ByVal file As String)
        If file Is Nothing Then file = KensaFile("buhin.dat")
        ListFileIO(mode, rows, file, MaxCol)
    End Sub

    ''' <summary>
    ''' Reads the inspection lines and groups them by inspection file: dataNum is the highest file
    ''' number, KJLine(0, n) the line count of file n, and for its k-th line KJDataFil(k, n) is the
    ''' line's row in TenkenRows and KJLine(k, n) that row, or NoLine when the part code is blank.
    ''' NowRow is the number of lines read; the other outputs are sized to the files, as the lines
    ''' hold no values for them.
    ''' </summary>
    Private Sub KensaTenkenData(ByVal mode As Integer, ByRef dataNum As Integer, ByRef KJData() As String, ByRef JyutyuLast() As Single, ByRef SeizoLast(,) As Single, ByRef DansaSeizo(,) As Single, ByRef KJLine(,) As Integer, ByRef KJDataFil(,) As String, ByRef NowRow As Integer, ByRef PtnSu() As Integer)
        Dim r As Integer
        Dim n As Integer
        Dim k As Integer

        ListFileIO(mode, TenkenRows, KensaFile("tenken.dat"), 1)
        NowRow = UBound(TenkenRows, 2) + 1
        dataNum = 0
        For r = 0 To NowRow - 1
            dataNum = Math.Max(dataNum, CInt(Val(TenkenRows(1, r))))
        Next
        ' No file has more lines than were read, so NowRow bounds the line index.
        ReDim KJData(dataNum)
        ReDim JyutyuLast(dataNum)
        ReDim PtnSu(dataNum)
        ReDim SeizoLast(NowRow, dataNum)
        ReDim DansaSeizo(NowRow, dataNum)
        ReDim KJLine(NowRow, dataNum)
        ReDim KJDataFil(NowRow, dataNum)
        For r = 0 To NowRow - 1
            n = CInt(Val(TenkenRows(1, r)))
            If n > 0 Then
                k = KJLine(0, n) + 1
                KJLine(0, n) = k
                KJDataFil(k, n) = CStr(r)
                KJLine(k, n) = If(Trim(TenkenRows(0, r)) = "", NoLine, r)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Column col of row key of the inspection lines (no file: those KensaTenkenData read).
    ''' </summary>
    Private Function KinKensaData(ByVal key As String, ByVal col As String, ByVal file As String) As String
        Dim rows(,) As String = TenkenRows
        If file IsNot Nothing Then ListFileIO(0, rows, file, 1)
        Return Trim(rows(CInt(Val(col)), CInt(Val(key))))
    End Function
End Class
