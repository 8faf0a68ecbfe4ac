Imports MySql.Data.MySqlClient

Namespace Global.cspModCommon.JobCommon
    ''' <summary>
    ''' Reads and writes the grid from and to the setup table of the hospital DB (cs2002). Row r is
    ''' su_no r in three digits; row 0, the header row, holds no setting. A row's value is built and
    ''' spread as ClientController.Save and SetValue do (SheetViewClass.RowValues and SpreadValues).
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

                SpreadValues(row, Split(su.Value, ","))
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
                Dim value As String = RowValues(row)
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
