''' <summary>
''' Runs frmSetup as the application's main form on an STA thread.
''' </summary>
Module Program
    <STAThread>
    Sub Main()
        Application.Run(New frmSetup)
    End Sub
End Module
