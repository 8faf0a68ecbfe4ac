''' <summary>
''' Runs FrmCsSetup after handing SetData the first two arguments, empty for any missing.
''' </summary>
Module Program
    <STAThread>
    Sub Main(args As String())
        Dim form As New lorvoVan.FrmCsSetup
        form.SetData(If(args.Length > 0, args(0), ""), If(args.Length > 1, args(1), ""))
        Application.Run(form)
    End Sub
End Module
