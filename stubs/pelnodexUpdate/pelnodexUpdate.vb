' Stand-in for the maker's pelnodexUpdate.exe (started by frmSetup.AutoUpdate with "A") and, built again
' as such, pelnodexInstall.exe (started by frmSetup.btnInstall_Click): appends the time and the arguments
' it was started with to <its name>.log beside itself, then ends.

Module Program
    Sub Main(args As String())
        Dim exe = Reflection.Assembly.GetEntryAssembly().Location
        IO.File.AppendAllText(IO.Path.ChangeExtension(exe, ".log"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & String.Join(" ", args) & vbCrLf)
    End Sub
End Module
