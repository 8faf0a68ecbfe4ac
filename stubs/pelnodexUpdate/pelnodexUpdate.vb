' Stand-in for the maker's pelnodexUpdate.exe, started by frmSetup.AutoUpdate (with "A"): appends the time
' and the arguments it was started with to pelnodexUpdate.log beside itself, then ends.

Module Program
    Sub Main(args As String())
        Dim exe = Reflection.Assembly.GetEntryAssembly().Location
        IO.File.AppendAllText(IO.Path.ChangeExtension(exe, ".log"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & String.Join(" ", args) & vbCrLf)
    End Sub
End Module
