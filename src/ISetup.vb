''' <summary>
''' 설정
''' </summary>
Public Interface ISetup
    ''' <summary>
    ''' Every settings type must provide both saving and displaying, each returning a Boolean.
    ''' </summary>
    Function Save() As Boolean
    Function Display() As Boolean
End Interface
