Imports MySql.Data.MySqlClient

Namespace Global.cspModCommon.JobCommon
    ''' <summary>
    ''' Reads and writes the grid from and to the setup table of the hospital DB (cs2002). Row r is
    ''' su_no r in three digits; row 0, the header row, holds no setting. A row's value is built and
    ''' spread as ClientController.Save and SetValue do; an image is kept as its JPEG bytes in base64.
    ''' </summary>
    Public Class SetupController
        Inherits lorvoVan.SheetViewClass

        ''' <summary>
        ''' Puts the account's stored rows into the typed cells the controller has built.
        ''' </summary>
        Public Function SuRead(account As String) As Boolean
            Dim stored As Dictionary(Of String, String) = ReadStored(account)
            If stored Is Nothing Then Return False

            For Each su In stored
                Dim row As Integer = CInt(su.Key)
                If row < 1 OrElse row >= Sheet.RowCount Then Continue For

                Dim stVal() As String = Split(su.Value, ",")
                For col As Integer = 1 To Math.Min(stVal.Count, Sheet.ColumnCount - 1)
                    Select Case Sheet.Cells(row, col).CellType?.ToString
                        Case "CheckBoxCellType" : CheckboxValueSetting(row, col, stVal(col - 1))
                        Case "ComboBoxCellType" : ComboValueSetting(row, col, stVal(col - 1))
                        Case "ImageCellType"
                            If stVal(col - 1) <> "" Then Sheet.Cells(row, col).Value = Image.FromStream(New IO.MemoryStream(Convert.FromBase64String(stVal(col - 1))))
                        Case Else : TextValueSetting(row, col, stVal(col - 1))
                    End Select
                Next
            Next
            Return True
        End Function

        ''' <summary>
        ''' Writes the rows whose value differs from the stored one.
        ''' </summary>
        Public Function Save(account As String) As Boolean
            Dim stored As Dictionary(Of String, String) = ReadStored(account)
            If stored Is Nothing Then Return False

            For row As Integer = 1 To Sheet.RowCount - 1
                Dim suNo As String = Format(row, "000")
                Dim value As String = RowValue(row)
                Dim old As String = Nothing
                stored.TryGetValue(suNo, old)
                If If(old, "") = value Then Continue For

                Using cmd As New MySqlCommand("REPLACE cs2002.setup SET su_kwamok = @kwamok, su_no = @no, su_value = @value", myCon)
                    cmd.Parameters.AddWithValue("@kwamok", account)
                    cmd.Parameters.AddWithValue("@no", suNo)
                    cmd.Parameters.AddWithValue("@value", value)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            Return True
        End Function

        ''' <summary>
        ''' The row's values joined by commas: a locked cell ends the row, a cell spanning 2 to 11
        ''' columns gives nothing and one spanning 12 or more is the last value.
        ''' </summary>
        Private Function RowValue(row As Integer) As String
            Dim vValues As String = ""
            For col As Integer = 1 To Sheet.ColumnCount - 1
                If Sheet.Cells(row, col).Locked Then
                    If vValues <> "" Then vValues = Mid(vValues, 1, Len(vValues) - 1)
                    Exit For
                End If

                Dim vCol As Integer = Sheet.Cells.Get(row, col).ColumnSpan
                If vCol = 0 Or vCol = 1 Or vCol >= 12 Then
                    Select Case Sheet.Cells(row, col).CellType?.ToString
                        Case "CheckBoxCellType" : vValues &= CheckboxValueGetting(row, col)
                        Case "ComboBoxCellType" : vValues &= ComboValueGetting(row, col)
                        Case "ImageCellType" : vValues &= ImageValueGetting(row, col)
                        Case Else : vValues &= TextValueGetting(row, col)
                    End Select

                    If vCol >= 12 Then Exit For
                    If vValues <> "" Then vValues &= ","
                End If
            Next
            Return vValues
        End Function

        Private Function ImageValueGetting(row As Integer, col As Integer) As String
            Dim img As Image = TryCast(Sheet.Cells(row, col).Value, Image)
            If img Is Nothing Then Return ""
            Using ms As New IO.MemoryStream
                img.Save(ms, Imaging.ImageFormat.Jpeg)
                Return Convert.ToBase64String(ms.ToArray)
            End Using
        End Function

        ''' <summary>
        ''' The account's stored rows, su_no → su_value; the hospital DB is opened through
        ''' DbConLoad when no connection is open. Nothing when it can't be opened.
        ''' </summary>
        Private Function ReadStored(account As String) As Dictionary(Of String, String)
            If myCon Is Nothing OrElse myCon.State <> ConnectionState.Open Then
                If Not lorvoVan.ConnectionModule.DbConLoad(myCon) Then Return Nothing
            End If

            Dim stored As New Dictionary(Of String, String)
            Using cmd As New MySqlCommand("SELECT su_no, su_value FROM cs2002.setup WHERE su_kwamok = @kwamok", myCon)
                cmd.Parameters.AddWithValue("@kwamok", account)
                Using rd As MySqlDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        stored(rd.GetString(0)) = If(rd.IsDBNull(1), "", rd.GetString(1))
                    End While
                End Using
            End Using
            Return stored
        End Function
    End Class
End Namespace
