' Enables visual styles and runs the menu form as the application's main window.
Namespace Telravia
Class Program
    <STAThread()>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New frmMenu)
    End Sub
End Class
End Namespace
