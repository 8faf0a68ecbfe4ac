Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Xunit

''' <summary>
''' What the tests share: the program's folder, the test MariaDB, and a person's hands on the forms.
''' </summary>
Friend Module Ui
    Friend ReadOnly Folder As String = Application.StartupPath
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Runs SQL on the test MariaDB (@p0, @p1 … take args) and gives the first value it returns.
    ''' </summary>
    Friend Function Sql(text As String, ParamArray args() As Object) As Object
        Using con As New MySqlConnection($"server={CpmServer(0)};port={CpmServer(1)};uid=root;pwd=<db-password>")
            con.Open()
            Using cmd As New MySqlCommand(text, con)
                For i = 0 To args.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, args(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Runs action, answering each message box it shows with answer; gives the texts shown.
    ''' </summary>
    Friend Function Answering(answer As DialogResult, action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                           texts.Add(CStr(f.GetType().GetField("msgbox_text", Hidden).GetValue(f)))
                                           f.DialogResult = answer
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
            WaitFor(Function() Not Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm"), 2)
        End Using
        Return texts
    End Function

    ''' <summary>
    ''' Lets the forms work until done is True, at most seconds long.
    ''' </summary>
    Friend Sub WaitFor(done As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If done() Then Return
            Threading.Thread.Sleep(20)
        Loop While Now < until
    End Sub

    ''' <summary>
    ''' A key pressed while control has the focus.
    ''' </summary>
    Friend Sub Press(control As Control, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Hidden).Invoke(control, {New KeyEventArgs(key)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Calls one of form's own event handlers, as its control raises the event.
    ''' </summary>
    Friend Sub Raise(form As Form, handler As String, sender As Object, e As EventArgs)
        form.GetType().GetMethod(handler, Hidden).Invoke(form, {sender, e})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The SuClient.ini stored on the central server for that clinic and computer.
    ''' </summary>
    Friend Function Decrypted(kiho As String, computer As String) As String
        Return CStr(Sql($"SELECT {SuClientDownLoadViewModel.Decrypt("su_text")} FROM cpm.suclient WHERE su_yoyangkiho = @p0 AND su_computer = @p1", kiho, computer))
    End Function

    Friend Function Ini(section As String, key As String, Optional file As String = "SuClient.ini") As String
        Return pelnodexModCommon.IniFile_Read(IO.Path.Combine(Folder, file), section, key)
    End Function

    ''' <summary>
    ''' frmSetup on a machine set up before: eSetup.ini names BasePath and SuClient.ini is the client
    ''' copy pointing at the test MariaDB; business 01 is stored.
    ''' </summary>
    Friend Function OpenSetup(Optional suClient As String = "") As frmSetup
        IO.File.WriteAllText(IO.Path.Combine(Folder, "eSetup.ini"), "[talneTro]" & vbCrLf & "BasePath=" & Folder & vbCrLf)
        IO.File.WriteAllText(IO.Path.Combine(Folder, "SuClient.ini"), "[0002]" & vbCrLf & "02=127.0.0.1" & vbCrLf & "05=4" & vbCrLf & "106=" & CpmServer(1) & vbCrLf & suClient, Text.Encoding.GetEncoding(949))
        Sql("REPLACE cs2002.setup VALUES ('01', '001', '12345678'), ('01', '002', '한빛의원')")
        ClientController.Instance.separateTheDisplay = False
        ClientController.Instance.separateTheServerSave = False
        Dim form As New frmSetup
        form.Show()
        Application.DoEvents()
        Return form
    End Function
End Module
