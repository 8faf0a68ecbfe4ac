' Searches one column of a spreadsheet's active sheet for cells whose trimmed text contains the
' typed text, ignoring case. The caller sets sprObj, Row and Col before the form is used. Each
' search starts one row past Row, going down or up, and on a hit writes the found row back into
' Row, so repeated searches move on from the last hit. The Find button and the Enter key both lead
' to FindCall.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread
Public Class frmSetupFind
    '-------------------------------------------------------------------------------
    '   Parameters
    '-------------------------------------------------------------------------------
    Friend sprObj As FpSpread
    ''' <summary>
    ''' Row is the starting point, and each match overwrites it; Col stays fixed for every search.
    ''' </summary>
    Friend Row As Integer
    Friend Col As Integer
    '-------------------------------------------------------------------------------
    '   Event Procedure
    '-------------------------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        FindCall()
    End Sub

    Private Sub FindCall()

        Dim lngRow As Integer
        Dim lngEndRows As Integer
        Dim strData As String
        Dim intDir As Short
        Dim blnFound As Boolean

        ' The downward scan ends at the last row the sheet reports as holding data.
        lngEndRows = sprObj.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        blnFound = False

        strData = Trim(txtFind.Text)

        '최초 버튼 클릭 혹은 Enter 입력이 아닌 Tab Enter입력시
        If Trim(strData) = "" Then
            txtFind.Focus()
        Else
            ' When optFindD is checked the search goes down (intDir 0); otherwise it goes up.
            If optFindD.Checked Then
                intDir = 0
            Else
                intDir = 1
            End If
            ' The pattern characters [, ?, # and * in the typed text are matched as themselves.
            strData = Replace(Replace(Replace(Replace(strData, "[", "[[]"), "?", "[?]"), "#", "[#]"), "*", "[*]")

            With sprObj.ActiveSheet
                If intDir = 0 Then
                    ' For example, with Row 4 the scan covers rows 5 to lngEndRows, so the row of
                    ' the last hit is skipped.
                    For lngRow = Row + 1 To lngEndRows
                        ' Both sides are upper-cased so the match ignores case.
                        If UCase(Trim(.Cells(lngRow, Col).Text)) Like "*" & UCase(strData) & "*" Then
                            Row = lngRow
                            blnFound = True
                            Exit For
                        End If
                    Next lngRow
                Else
                    ' The upward scan stops at row 0 and does not wrap around.
                    For lngRow = Row - 1 To 0 Step -1
                        If UCase(Trim(.Cells(lngRow, Col).Text)) Like "*" & UCase(strData) & "*" Then
                            Row = lngRow
                            blnFound = True
                            Exit For
                        End If
                    Next lngRow
                End If
            End With

            ' With no match, Row and the active cell stay as they were.
            If blnFound Then
                sprObj.ActiveSheet.SetActiveCell(Row, Col)
                sprObj.SetViewportTopRow(0, Row)
            End If
            Me.Show()
        End If


    End Sub

    Private Sub frmSetupFind_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        txtFind.Focus()

    End Sub

    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter
                ' Pressing Enter with blank text does nothing.
                If Trim(txtFind.Text) <> "" Then
                    FindCall()
                End If
        End Select
    End Sub
End Class
