Imports Xunit

''' <summary>
''' The jobs of the 환경설정 window, as a person does them.
''' </summary>
Public Class FrmSetupTests
    <Fact>
    Public Sub CancelClearsTheGridAndSaveOnAnEmptyGridSaysSo()
        Dim form = OpenSetup()
        Assert.Equal(250, form.sprSetup.ActiveSheet.RowCount)
        form.cmdCancel.PerformClick()
        Assert.Equal(0, form.sprSetup.ActiveSheet.RowCount)
        Dim shown = Answering(DialogResult.OK, Sub() form.cmdSave.PerformClick())
        Assert.Equal({"데이타가 없습니다.!!!"}, shown)
        form.cmdExit.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
