Imports FarPoint.Win.Spread

''' <summary>
''' Opens the find dialog on a sheet's spread.
''' </summary>
Public Class SpreadFindController
    ''' <summary>
    ''' The search starts at the sheet's active cell, column 0 when no column is active.
    ''' </summary>
    Public Shared Sub Show(sheet As SheetView)
        Dim find As New frmSetupFind
        find.sprObj = sheet.FpSpread
        find.Row = sheet.ActiveRowIndex
        find.Col = Math.Max(sheet.ActiveColumnIndex, 0)
        find.Show(sheet.FpSpread.FindForm())
    End Sub
End Class
