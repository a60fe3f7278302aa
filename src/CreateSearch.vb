''' <summary>
''' Describes the engine a caller asks for and offers GenerateOutput. That function fetches the
''' named CrawlerSession and branches on its data service provider.
''' </summary>
Public Class CreateSearch
    Public Structure EngineInfo
        Dim EngineType As e_EngineType
        Dim SessionName As String

        Dim Outputpath As String ' For XML mode
    End Structure
    ''' <summary>
    ''' The explicit values skip 1, so ASP is 0, ASPNET is 2 and WINCLIENT is 3.
    ''' </summary>
    Public Enum e_EngineType
        ASP = 0
        ASPNET = 2
        WINCLIENT = 3
    End Enum

    Public Function GenerateOutput(ByVal wEngineInfo As EngineInfo) As Int64
        Dim wSession As CrawlerSession
        wSession = Sess_Mgr.GetSession(wEngineInfo.SessionName)

        '0 = MSSQL
        '1 = InternalXML
        Select Case wSession.DataService.DataServiceProvider
            Case Database_Settings.enum_DataBaseType.MSSQL
            Case Database_Settings.enum_DataBaseType.XML
        End Select

    End Function


End Class
