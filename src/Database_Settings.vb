''' <summary>
''' Stores the connection details for a session's data store and builds a SQL Server connection
''' string from them. Each property reads and writes its private field without checks.
''' SQLConnectionString is the only member that computes a value, and it picks its format from the
''' authentication mode.
''' </summary>
Public Class Database_Settings

    Private Prop_DBProvider As enum_DataBaseType
    Private Prop_ServerName As String
    Private Prop_DatabaseName As String
    Private Prop_UserName As String
    Private Prop_Password As String
    Private Prop_ConnString As String
    Private Prop_BaseTableName As String
    Private Prop_AccessPath As String
    Private Prop_StorageFolder As String 'For Storing the crawled XML files
    Private Prop_DataCollectionMode As enum_DataCollectionMode
    ''' <summary>
    ''' This field starts at Windows (0), so SQLConnectionString uses integrated security unless SQL
    ''' is set.
    ''' </summary>
    Private Prop_SQLAuthenticationMode As enum_SQLAuthenticationMode
    ''' <summary>
    ''' MSSQL is 0, so a provider that was never set reads as MSSQL. ACCESS uses 454 rather than the
    ''' next number in sequence.
    ''' </summary>
    Public Enum enum_DataBaseType
        XML = 1
        ACCESS = 454
        MSSQL = 0
    End Enum
    Public Enum enum_DataCollectionMode
        ''' <summary>
        ''' The values run from 0 to 7 with no gaps. A new instance reads as Light_Text_Only (0).
        ''' </summary>
        Light_Text_Only = 0
        Light_Text_Images = 1
        Light_Text_Images_Email_Addresses = 2
        Full_Text_Only = 3
        Full_Text_Images = 4
        Full_Text_Images_Email_Addresses = 5
        Images_Only = 6
        Email_Addresses_Only = 7
    End Enum
    Public Enum enum_SQLAuthenticationMode
        Windows = 0
        SQL = 1
    End Enum
    Public Property DataServiceProvider() As enum_DataBaseType
        Get
            DataServiceProvider = Prop_DBProvider
        End Get
        Set(ByVal Value As enum_DataBaseType)
            Prop_DBProvider = Value
        End Set
    End Property
    Public Property DataCollectionMode() As enum_DataCollectionMode
        Get
            Return Prop_DataCollectionMode
        End Get
        Set(ByVal Value As enum_DataCollectionMode)
            Prop_DataCollectionMode = Value
        End Set
    End Property
    Public Property StorageFolder() As String
        Get
            Return Prop_StorageFolder
        End Get
        Set(ByVal Value As String)
            Prop_StorageFolder = Value
        End Set
    End Property
    Public Property SQLAuthenticationMode() As enum_SQLAuthenticationMode
        Get
            SQLAuthenticationMode = Prop_SQLAuthenticationMode
        End Get
        Set(ByVal Value As enum_SQLAuthenticationMode)
            Prop_SQLAuthenticationMode = Value
        End Set
    End Property
    Public Property ServerName() As String
        Get
            ServerName = Prop_ServerName
        End Get
        Set(ByVal Value As String)
            Prop_ServerName = Value
        End Set
    End Property
    Public Property DataBaseName() As String
        Get
            DataBaseName = Prop_DatabaseName
        End Get
        Set(ByVal Value As String)
            Prop_DatabaseName = Value

        End Set
    End Property
    Public Property UserName() As String
        Get
            UserName = Prop_UserName
        End Get
        Set(ByVal Value As String)
            Prop_UserName = Value

        End Set
    End Property
    Public Property Password() As String
        Get
            Password = Prop_Password
        End Get
        Set(ByVal Value As String)
            Prop_Password = Value

        End Set
    End Property
    
    Public Property BaseTableName() As String
        Get
            BaseTableName = Prop_BaseTableName
        End Get
        Set(ByVal Value As String)
            Prop_BaseTableName = Value

        End Set
    End Property
    ''' <summary>
    ''' The property has no As clause, so it returns Object. If the mode is neither Windows nor SQL,
    ''' no Case matches and Nothing is returned.
    ''' </summary>
    Public ReadOnly Property SQLConnectionString()
        Get
            Dim Str_connString As String
            Select Case Prop_SQLAuthenticationMode
                Case enum_SQLAuthenticationMode.Windows

                    ' The server and database names go in unquoted. For example, server db1 and
                    ' database crawl give Data Source=db1;Integrated Security=SSPI;Initial
                    ' Catalog=crawl;
                    Str_connString = "Data Source=" & Prop_ServerName & ";Integrated Security=SSPI;Initial Catalog=" & Prop_DatabaseName & ";"

                Case enum_SQLAuthenticationMode.SQL
                    ' SQL mode puts the user name and password into the string in double quotes, any
                    ' quote in them doubled, so a ; or = in them stays part of the value.
                    Str_connString = "Server=" & Prop_ServerName & ";Database=" & Prop_DatabaseName & ";User=""" & Replace(Prop_UserName, """", """""") & """;Pwd=""" & Replace(Prop_Password, """", """""") & """;"

            End Select
            Return Str_connString
        End Get
    End Property

End Class
