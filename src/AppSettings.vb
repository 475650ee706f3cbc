''' <summary>
''' The settings store and the program's folders. The store is one UTF-8 text file of [section]
''' and key=value lines beside the program; SaveSetting writes one key at once and GetSetting is
''' the one reader every restore goes through.
''' </summary>
Module AppSettings

    ''' <summary>
    ''' The settings file beside the program. Assignable, so tests can point it elsewhere.
    ''' </summary>
    Public SettingsPath As String = IO.Path.ChangeExtension(Application.ExecutablePath, ".ini")

    ''' <summary>
    ''' The working folder beside the program, created at start. It ends with a separator, because
    ''' callers append file names to it.
    ''' </summary>
    Public DataPath As String = IO.Directory.CreateDirectory(IO.Path.Combine(Application.StartupPath, "Data")).FullName & IO.Path.DirectorySeparatorChar

    ''' <summary>
    ''' The parts the project folder is built from. Each part is a setting: reading it reads the
    ''' store and assigning it saves it at once.
    ''' </summary>
    Public ProjectInfo As New ProjectParts

    Public Session As New SessionInfo

    ''' <summary>1, 2 or 3: the menu button that opened the main window.</summary>
    Public SelectedMenu As Integer

    ''' <summary>Set when a screen has saved changed data in this session.</summary>
    Public DataChanged As Boolean

    Friend Class ProjectParts
        Public Property PathPrefix As String
            Get
                Return GetSetting(NameOf(ProjectInfo), NameOf(PathPrefix))
            End Get
            Set(value As String)
                SaveSetting(NameOf(ProjectInfo), NameOf(PathPrefix), value)
            End Set
        End Property

        Public Property Folder As String
            Get
                Return GetSetting(NameOf(ProjectInfo), NameOf(Folder))
            End Get
            Set(value As String)
                SaveSetting(NameOf(ProjectInfo), NameOf(Folder), value)
            End Set
        End Property

        Public Property ProjectName As String
            Get
                Return GetSetting(NameOf(ProjectInfo), NameOf(ProjectName))
            End Get
            Set(value As String)
                SaveSetting(NameOf(ProjectInfo), NameOf(ProjectName), value)
            End Set
        End Property
    End Class

    Friend Class SessionInfo
        Public UserId As String = ""
    End Class

    ''' <summary>
    ''' True when the project folder, built as CleanupForm builds it, exists.
    ''' </summary>
    Public ReadOnly Property HasProject As Boolean
        Get
            Return IO.Directory.Exists(ProjectInfo.PathPrefix & ProjectInfo.Folder & CStr(StringTable.ReadText2068Length10()) & ProjectInfo.ProjectName & CStr(StringTable.ReadText768Length8()))
        End Get
    End Property

    ''' <summary>
    ''' Writes the value under [section] key at once, adding the section or key when missing.
    ''' </summary>
    Public Sub SaveSetting(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As New List(Of String)
        If IO.File.Exists(SettingsPath) Then lines.AddRange(IO.File.ReadAllLines(SettingsPath, System.Text.Encoding.UTF8))
        Dim inSection As Boolean = False
        Dim insertAt As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            If lines(i).StartsWith("[", StringComparison.Ordinal) Then
                inSection = (lines(i) = "[" & section & "]")
                If inSection Then insertAt = i + 1
            ElseIf inSection AndAlso lines(i).StartsWith(key & "=", StringComparison.Ordinal) Then
                lines(i) = key & "=" & value
                IO.File.WriteAllLines(SettingsPath, lines, System.Text.Encoding.UTF8)
                Exit Sub
            ElseIf inSection AndAlso lines(i) <> "" Then
                insertAt = i + 1
            End If
        Next
        If insertAt = -1 Then
            lines.Add("[" & section & "]")
            insertAt = lines.Count
        End If
        lines.Insert(insertAt, key & "=" & value)
        IO.File.WriteAllLines(SettingsPath, lines, System.Text.Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' The value under [section] key, or "" when the file, section or key is missing.
    ''' </summary>
    Public Function GetSetting(ByVal section As String, ByVal key As String) As String
        If Not IO.File.Exists(SettingsPath) Then Return ""
        Dim inSection As Boolean = False
        For Each line As String In IO.File.ReadAllLines(SettingsPath, System.Text.Encoding.UTF8)
            If line.StartsWith("[", StringComparison.Ordinal) Then
                inSection = (line = "[" & section & "]")
            ElseIf inSection AndAlso line.StartsWith(key & "=", StringComparison.Ordinal) Then
                Return line.Substring(key.Length + 1)
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The form's bounds as "left,top,width,height", the text RestoreForm reads back.
    ''' </summary>
    Public Function GetFormBounds(ByVal form As Form) As String
        Return form.Left & "," & form.Top & "," & form.Width & "," & form.Height
    End Function

    ''' <summary>
    ''' Restores the window state and bounds saved under the form's Name. Nothing saved leaves the
    ''' form as the designer made it.
    ''' </summary>
    Public Sub RestoreForm(ByVal form As Form, ByVal stateKey As String, ByVal boundsKey As String)
        Dim bounds() As String = GetSetting(form.Name, boundsKey).Split(","c)
        If bounds.Length = 4 Then
            form.StartPosition = FormStartPosition.Manual
            form.Bounds = New Rectangle(CInt(Val(bounds(0))), CInt(Val(bounds(1))), CInt(Val(bounds(2))), CInt(Val(bounds(3))))
        End If
        Dim state As FormWindowState
        If [Enum].TryParse(GetSetting(form.Name, stateKey), state) Then form.WindowState = state
    End Sub

    ''' <summary>
    ''' Records the flag for that folder in the store.
    ''' </summary>
    Public Sub SetSetting(ByVal path As String, ByVal flag As Boolean)
        SaveSetting(NameOf(SetSetting), path, flag.ToString())
    End Sub

    ''' <summary>
    ''' Writes the tables empty: the table of key Nothing and the table of key TextAt13354Len8.
    ''' </summary>
    Public Sub CreateDatabase()
        Dim rows() As GridCalculator.GridRow = New GridCalculator.GridRow(0) {}
        GridCalculator.TableFileIO(1, 0, rows, Nothing)
        GridCalculator.TableFileIO(1, 0, rows, StringTable.TextAt13354Len8())
    End Sub

    ''' <summary>
    ''' Closes what this module holds for the session: a new, empty session and no menu choice. The
    ''' menu's logout passes mode 1. The process goes on; it ends when its last form closes.
    ''' </summary>
    Public Sub FinishApplication(ByVal mode As Integer)
        Session = New SessionInfo
        SelectedMenu = 0
    End Sub

    ''' <summary>
    ''' The first number in a column-1 name, the first sort key: "12-3.5" gives "12", a name with
    ''' no number gives "".
    ''' </summary>
    Public Function MajorNumber(ByVal text As String) As String
        Return NumberPart(text, 0)
    End Function

    ''' <summary>
    ''' The second number in a column-1 name, the second sort key: "12-3.5" gives "3.5".
    ''' </summary>
    Public Function MinorNumber(ByVal text As String) As String
        Return NumberPart(text, 1)
    End Function

    Private Function NumberPart(ByVal text As String, ByVal index As Integer) As String
        Dim numbers As System.Text.RegularExpressions.MatchCollection = System.Text.RegularExpressions.Regex.Matches(text, "[0-9]+(\.[0-9]+)?")
        If numbers.Count > index Then Return numbers(index).Value
        Return ""
    End Function

    ''' <summary>
    ''' Shows the help window (HelpForm) modally.
    ''' </summary>
    Public Sub ShowHelp()
        Using help As New HelpForm
            help.ShowDialog()
        End Using
    End Sub

End Module
