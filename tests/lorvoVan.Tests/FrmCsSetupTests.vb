Imports Xunit

''' <summary>
''' The SuClient설정 dialog, as the program that shows it and a person use it.
''' </summary>
Public Class FrmCsSetupTests
    ''' <summary>
    ''' The stored text is an INI section: row 1 of column 1 shows key 02 and row 3 shows key 04.
    ''' The row is stored encrypted by SuClientDownLoadViewModel.Encrypt and flagged su_encrypt =
    ''' '1'.
    ''' </summary>
    <Fact>
    Public Sub ShowsTheStoredSuClientOfTheComputerAndSavesAnEdit()
        Dim text = "[0002]" & vbCrLf & "02=127.0.0.1" & vbCrLf & "04=병원db" & vbCrLf
        Sql($"REPLACE cpm.suclient SET su_yoyangkiho = '99999999', su_computer = 'PC-01', su_text = {SuClientDownLoadViewModel.Encrypt(text)}, su_encrypt = '1'")
        Dim form As New FrmCsSetup
        form.SetData("99999999", "PC-01")
        form.Show()
        Dim sheet = form.sprSetup.ActiveSheet
        WaitFor(Function() CStr(sheet.Cells(3, 1).Value) = "병원db")
        Assert.Equal(New Object() {"127.0.0.1", "병원db"}, {sheet.Cells(1, 1).Value, sheet.Cells(3, 1).Value})

        ' 조회 again while the first is still awaiting the database: no false "not found".
        Dim file = IO.Path.Combine(Folder, "temp", "SuClient.ini")
        ' Waits until the SuClient.ini left by the first load is gone, so both clicks below start
        ' from the same state.
        WaitFor(Function() Not IO.File.Exists(file))
        ' The two searches run back to back, and Answering must collect no message box at all
        ' while both of them finish.
        Assert.Empty(Answering(DialogResult.OK, Sub()
                                                   form.btnSearch.PerformClick()
                                                   form.btnSearch.PerformClick()
                                                   WaitFor(Function() CStr(sheet.Cells(3, 1).Value) = "병원db" AndAlso Not IO.File.Exists(file))
                                               End Sub))
        Assert.Equal("병원db", sheet.Cells(3, 1).Value)

        sheet.Cells(3, 1).Value = "cs2099"
        form.btnSave.PerformClick()
        ' Saving finishes after the click returns, so the test polls the decrypted database text
        ' for the edited key.
        WaitFor(Function() Decrypted("99999999", "PC-01").Contains("04=cs2099"))
        ' Enter in the computer-name box loads the row again from the database, so the grid
        ' showing cs2099 proves the edit was stored.
        Press(form.txtComName, Keys.Enter)
        WaitFor(Function() CStr(form.sprSetup.ActiveSheet.Cells(3, 1).Value) = "cs2099")
        Assert.Equal("cs2099", form.sprSetup.ActiveSheet.Cells(3, 1).Value)

        ' F in the grid must open exactly one find dialog, and Single also fails if an earlier one
        ' is still open.
        Press(form.sprSetup, Keys.F)
        Assert.Single(Application.OpenForms.OfType(Of frmSetupFind)).Close()
        form.btnExit.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
