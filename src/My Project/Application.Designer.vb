Namespace My

    ''' <summary>
    ''' The start: the menu (MainForm3) opens first. Each screen shows the next one and then closes
    ''' itself, so the program ends only when all forms are closed. The argument /debug sets
    ''' MainForm._debugMode.
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = False
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Global.App.Text.MainForm._debugMode = Me.CommandLineArgs.Contains("/debug")
            Me.MainForm = Global.App.Text.MainForm3
        End Sub
    End Class
End Namespace
