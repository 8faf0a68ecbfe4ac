''' <summary>
''' 설정파일
''' </summary>
Public Enum SetupKind
    ''' <summary>
    ''' 환경설정파일 : qipconfig.sys
    ''' </summary>
    [Client]

    ''' <summary>
    ''' 서버 환경설정파일
    ''' </summary>
    [Server]

    ''' <summary>
    ''' 사업장 환경설정파일 : qipconfig.sys
    ''' </summary>
    [Saup]
End Enum
