Imports MySql.Data.MySqlClient

''' <summary>
''' The setup values every part of the program shares.
''' </summary>
Public Module pelnodexVarSetup
    ''' <summary>
    ''' One business (사업자) of the clinic, read from the setup rows of accounts 01 to 04.
    ''' </summary>
    Public Structure SaupRecord
        Public Yoyangno As String
        Public SangHo As String
    End Structure

    ''' <summary>
    ''' The folder whose SuClient.ini names the hospital DB.
    ''' </summary>
    Public BasePath As String = ""
    ''' <summary>
    ''' The open connection to the hospital DB.
    ''' </summary>
    Public myCon As MySqlConnection
    ''' <summary>
    ''' Account 00 of the setup table: su_no → su_value.
    ''' </summary>
    Public WSREC As New Dictionary(Of String, String)
    ''' <summary>
    ''' Businesses 1 to 4; index 0 is unused.
    ''' </summary>
    Public WKSREC(4) As SaupRecord
    ''' <summary>
    ''' The setup rows read into WSREC and WKSREC, as XML.
    ''' </summary>
    Public wXmlStr As String
    Public kXmlStr As String

    ''' <summary>
    ''' The central server (database cpm) as ip and port. The environment variable LORVOVAN_CPM
    ''' ("ip:port") points it at another machine.
    ''' </summary>
    Public ReadOnly CpmServer() As String = Split(If(Environment.GetEnvironmentVariable("LORVOVAN_CPM"), "203.0.113.10:3108"), ":")
End Module
