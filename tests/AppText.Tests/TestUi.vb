<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a temporary data folder, answers for the modal dialogs the program
''' opens, and finding and closing the program's forms.
''' </summary>
Friend Module TestUi
	Private ReadOnly _pending As New Queue(Of Action(Of Form))
	Private ReadOnly _handled As New HashSet(Of Form)
	Private _timer As Timer

	''' <summary>Points the data folder and the settings file at a new temporary folder.</summary>
	Function UseTempFolders() As String
		Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "apptext-" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar
		IO.Directory.CreateDirectory(folder)
		AppSettings.DataPath = folder
		AppSettings.SettingsPath = folder & "settings.ini"
		Return folder
	End Function

	''' <summary>Each modal dialog or message box that opens next is closed with the next result.</summary>
	Sub Answer(ParamArray results() As DialogResult)
		For Each result As DialogResult In results
			WhenModal(Sub(f) f.DialogResult = result)
		Next
	End Sub

	''' <summary>Runs the action on the next modal dialog that opens; the action must close it.</summary>
	Sub WhenModal(action As Action(Of Form))
		_pending.Enqueue(action)
		If _timer Is Nothing Then
			_timer = New Timer With {.Interval = 50}
			AddHandler _timer.Tick, AddressOf OnTick
		End If
		_timer.Start()
	End Sub

	Private Sub OnTick(sender As Object, e As EventArgs)
		Dim dialog As Form = Nothing
		For Each f As Form In Application.OpenForms
			If f.Modal AndAlso f.Visible AndAlso Not _handled.Contains(f) Then dialog = f
		Next
		If dialog Is Nothing OrElse _pending.Count = 0 Then Return
		_handled.Add(dialog)
		_pending.Dequeue()(dialog)
		If _pending.Count = 0 Then _timer.Stop()
	End Sub

	''' <summary>The next file dialog that opens takes this file name and is accepted.</summary>
	Sub ChooseFile(file As String)
		WhenModal(Sub(dialog)
					  dialog.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = file
					  DirectCast(dialog.AcceptButton, Button).PerformClick()
				  End Sub)
	End Sub

	''' <summary>A key pressed on the control as a user does, through its OnKeyDown.</summary>
	Sub Press(control As Control, key As Keys)
		GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {New KeyEventArgs(key)})
	End Sub

	''' <summary>The open form of that type, or Nothing.</summary>
	Function OpenForm(Of T As Form)() As T
		Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
	End Function

	''' <summary>Disposes every open form and forgets unused answers.</summary>
	Sub CloseAll()
		_pending.Clear()
		_handled.Clear()
		If _timer IsNot Nothing Then _timer.Stop()
		For attempt As Integer = 1 To 5
			For Each f As Form In Application.OpenForms.OfType(Of Form)().ToList()
				f.Dispose()
			Next
			Application.DoEvents()
		Next
	End Sub
End Module
