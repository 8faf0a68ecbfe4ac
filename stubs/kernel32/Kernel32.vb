' Stand-in for the Windows INI calls GetPrivateProfileStringA / WritePrivateProfileStringA (kernel32)
' that SetupModule declared; same names and signatures, in the global namespace. Reads and writes the
' file as Korean Windows does through its ANSI code page 949: sections and keys matched without case,
' values trimmed, the default when the file, section or key is missing, file and section made on write.
Imports System.IO
Imports System.Text

Public Module Kernel32
    Private ReadOnly Ansi As Encoding = Encoding.GetEncoding(949)

    ''' <summary>
    ''' Finds the first section named app: head = its header line, at = the line of key, last = its last
    ''' non-blank line (each -1 when missing).
    ''' </summary>
    Private Sub Find(lines As List(Of String), app As String, key As String, ByRef head As Integer, ByRef at As Integer, ByRef last As Integer)
        head = -1 : at = -1 : last = -1
        For i = 0 To lines.Count - 1
            Dim t = lines(i).Trim()
            If t.StartsWith("[") AndAlso t.Contains("]") Then
                If head >= 0 Then Exit For
                If String.Equals(t.Substring(1, t.IndexOf("]"c) - 1).Trim(), app, StringComparison.OrdinalIgnoreCase) Then head = i : last = i
            ElseIf head >= 0 AndAlso t <> "" Then
                last = i
                Dim eq = t.IndexOf("="c)
                If at < 0 AndAlso eq >= 0 AndAlso String.Equals(t.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then at = i
            End If
        Next
    End Sub

    Private Function ReadLines(file As String) As List(Of String)
        Dim lines As New List(Of String)
        If IO.File.Exists(file) Then lines.AddRange(IO.File.ReadAllLines(file, Ansi))
        Return lines
    End Function

    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim value = If(lpDefault, "").TrimEnd(" "c)
        Try
            Dim lines = ReadLines(lpFileName)
            Dim head, at, last As Integer
            Find(lines, lpApplicationName, lpKeyName, head, at, last)
            If at >= 0 Then
                value = lines(at).Substring(lines(at).IndexOf("="c) + 1).Trim()
                ' A value in a matching pair of quotes loses them.
                If value.Length >= 2 AndAlso (value(0) = """"c OrElse value(0) = "'"c) AndAlso value(value.Length - 1) = value(0) Then value = value.Substring(1, value.Length - 2)
            End If
        Catch ex As IOException
        End Try
        If value.Length > nSize - 1 Then value = value.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString.Length = 0
        lpReturnedString.Append(value)
        Return value.Length
    End Function

    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Try
            Dim lines = ReadLines(lpFileName)
            Dim head, at, last As Integer
            Find(lines, lpApplicationName, lpKeyName, head, at, last)
            Dim entry = lpKeyName & "=" & lpString
            If at >= 0 Then
                lines(at) = entry
            ElseIf head >= 0 Then
                lines.Insert(last + 1, entry)
            Else
                lines.Add("[" & lpApplicationName & "]")
                lines.Add(entry)
            End If
            File.WriteAllText(lpFileName, String.Join(vbCrLf, lines) & vbCrLf, Ansi)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Module
