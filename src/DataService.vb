' Stores and searches what a crawler collects (web pages, images and email addresses), either in
' SQL Server tables whose names start with a configured base name or, for the XML provider, in
' index files under a storage folder written through the xDs object. DatabaseSettings chooses the
' provider, the collection mode, the base name and the folder. The SQL paths share one connection
' and one command held by the instance. InitSQL must open them before the table-creation, search
' or add methods run, and CloseSQL releases them. Each search method rebuilds a ListView's
' columns, fills it with matches and returns how many match rows it added. Failures are logged
' through ELog, and some are also shown in a message box.
Option Compare Text
Option Explicit On
Imports System.Xml
Imports System.IO
Imports System.Data.SqlClient
Imports System.Web
Imports System.Windows.Forms

Public Class DataService

    ''' <summary>
    ''' Members number from zero, so SQL is 0 and Xml is 1, while Access is set to 40. The values
    ''' are not contiguous, so a range check cannot assume 0 to 2.
    ''' </summary>
    Public Enum DataServiceType
        SQL
        Xml
        Access = 40
    End Enum
    ''' <summary>
    ''' Default numbering gives WebPages 0, Images 1 and Email 2.
    ''' </summary>
    Public Enum SearchWhatSelection
        WebPages
        Images
        Email
    End Enum
    ''' <summary>
    ''' Each combination of fields is its own sequential value, not a bit flag: Title is 0, Keywords
    ''' 1, Content 2, and so on up to Email at 16. Combinations cannot be built with Or and must be
    ''' matched member by member.
    ''' </summary>
    Public Enum SearchTypeSelection
        Title
        Keywords
        Content
        TitleKeyWordsContentImagesEmail
        TitleKeywordsContentImages
        TitleKeywordsContent
        TitleKeywords
        TitleContent
        TitleImages
        TitleEmail
        KeywordsContent
        KeywordsImages
        KeywordsEmail
        ContentImages
        ContentEmail
        Images
        Email
    End Enum
    ''' <summary>
    ''' ASC is 0 and DESC is 2, so the value 1 belongs to neither member.
    ''' </summary>
    Public Enum DateSortingOrder
        ASC
        DESC = 2
    End Enum

    ''' <summary>
    ''' Groups the three search choices (what to search, which fields, which date order) so they can
    ''' be passed as one value.
    ''' </summary>
    Public Structure SearchOptions
        Dim SearchWhat As SearchWhatSelection
        Dim SearchType As SearchTypeSelection
        Dim DateSort As DateSortingOrder
    End Structure

    ''' <summary>
    ''' Carries one crawled item to the add methods. On the SQL path, AddFull reads Path, Title,
    ''' Keywords, IndexDate and Content, and AddLight reads the same without Content. AddImage reads
    ''' Path, Title and IndexDate, and AddEmail reads EmailAddress and IndexDate.
    ''' </summary>
    Public Structure DSIndexInfo
        Dim Title As String
        Dim Path As String
        Dim Content As String
        Dim EmailAddress As String
        Dim IndexDate As Date
        Dim Keywords As String
    End Structure


    Private s_ServerAddress As String
    Private s_TableName As String

    ''' <summary>
    ''' Supplies the connection string, provider, collection mode, base name and storage folder.
    ''' Table names are the base name plus a suffix: base crawl gives [crawl_WEB PAGES],
    ''' [crawl_IMAGES] and [crawl_EMAIL ADDRESSES]. The field is public and may be replaced at any
    ''' time, and GlobalRecordCount replaces it itself.
    ''' </summary>
    Public DatabaseSettings As Database_Settings

    ''' <summary>
    ''' The instance's shared SQL connection. InitSQL swaps in a new one built from the current
    ''' settings, and CloseSQL closes it and sets it to Nothing.
    ''' </summary>
    Private DbConnection As New SqlConnection
    ''' <summary>
    ''' One command reused by table creation, searches, adds and the record count, so each call
    ''' overwrites its CommandText. Two calls running at once on one instance would overwrite each
    ''' other's statement. Only InitSQL binds it to DbConnection.
    ''' </summary>
    Private DbCommand As New SqlCommand
    Private DocumentIndex As Long
    ''' <summary>
    ''' Reused by every XML search. Each Load replaces its contents with the next index file, so
    ''' only one file's nodes are held at a time.
    ''' </summary>
    Private SearchDocument As New XmlDocument
    Private SearchElements As XmlElement

    Public ResultsCount As Short
    ''' <summary>
    ''' Returns the name of every database on the server as a Collection. It uses a connection of
    ''' its own built from the connection string, so it works without InitSQL. On failure the
    ''' message is shown and logged, and the result is whatever had been collected: Nothing if the
    ''' failure came before the collection was created, otherwise the names read so far.
    ''' </summary>
    Public Function ListDatabases() As Collection
        Dim DbSource As New SqlConnection
        Dim DbSourceCommand As New SqlCommand
        Dim DbSourceReader As SqlDataReader
        Dim temp As Collection
        Try
            DbSource.ConnectionString = DatabaseSettings.SQLConnectionString
            DbSourceCommand.Connection = DbSource
            DbSourceCommand.Connection.Open()
            DbSourceCommand.CommandText = "Select name from sysdatabases;"
            DbSourceReader = DbSourceCommand.ExecuteReader()
            temp = New Collection
            Do While DbSourceReader.Read()
                ' Lets the form handle paint and input messages between rows, so the window stays
                ' responsive while names are read.
                System.Windows.Forms.Application.DoEvents()

                temp.Add(DbSourceReader.Item("Name"))
            Loop
            DbSourceReader.Close()
            DbSourceReader = Nothing
            DbSourceCommand.Connection.Close()
            DbSourceCommand = Nothing
            DbSource = Nothing

        Catch ex As Exception
            ' Closes the private connection if it was opened before the failure, so it is not left
            ' holding a server connection.
            DbSource.Close()
            MsgBox("Error Opening SQL Servers Master Database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            ELog.AddError(ex, "None Provided")
        Finally
        End Try
        Return temp
    End Function

    ''' <summary>
    ''' Creates a database with the given name over a connection of its own. The function declares
    ''' no return type and has no Return, so callers get Nothing whether or not it succeeded.
    ''' Success shows only as the absence of the error message.
    ''' </summary>
    Public Function CreateDatabase(ByVal Dbname As String)
        Dim DbSource As New SqlConnection
        Dim DbSourceCommand As New SqlCommand

        Try
            DbSource.ConnectionString = DatabaseSettings.SQLConnectionString
            DbSourceCommand.Connection = DbSource
            DbSourceCommand.Connection.Open()
            ' The name is bracket-quoted with each closing bracket doubled, so a name such as a]b
            ' becomes [a]]b] and stays one identifier.
            DbSourceCommand.CommandText = "CREATE DATABASE [" & Replace(Dbname, "]", "]]") & "];"
            DbSourceCommand.ExecuteNonQuery()
            DbSourceCommand.Connection.Close()
            DbSourceCommand = Nothing
            DbSource = Nothing
        Catch ex As Exception
            DbSource.Close()
            MsgBox("Error Creating Database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            ELog.AddError(ex, "None Provided")
        End Try
    End Function

    Public Function RemoveDatabase(ByVal dbname As String) As Boolean

    End Function

    ''' <summary>
    ''' Creates the full page table, whose Content column holds the page text that full-mode
    ''' searches match and preview. It runs on the shared command, so InitSQL must have opened the
    ''' connection first. The name is bracketed because _WEB PAGES contains a space. If the table
    ''' already exists, the statement fails and the error is shown and logged.
    ''' </summary>
    Public Function CreateSearchTable()
        Try
            Dim qstr As String
            qstr = "CREATE TABLE [" & DatabaseSettings.BaseTableName & "_WEB PAGES](ID INT PRIMARY KEY IDENTITY(1,1),URL VarChar(Max), Title VarChar(Max), Keywords VarChar(Max), IndexDate DATETIME, Content VarChar(Max));"
            DbCommand.CommandText = qstr
            DbCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Create Table Error")
            ELog.AddError(ex, "None Provided")
        End Try
    End Function
    ''' <summary>
    ''' Creates the same table name without a Content column, for the light modes, whose searches
    ''' and adds never touch Content. Because both layouts use one name, only one can exist per base
    ''' name. The Boolean result is never set, so it is False even on success.
    ''' </summary>
    Public Function CreateSearchTableLight() As Boolean
        Try
            Dim qstr As String
            qstr = "CREATE TABLE [" & DatabaseSettings.BaseTableName & "_WEB PAGES](ID INT PRIMARY KEY IDENTITY(1,1),URL VarChar(max), Title VarChar(max), Keywords VarChar(max), IndexDate DATETIME);"
            DbCommand.CommandText = qstr
            DbCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Create Table Error")
            ELog.AddError(ex, "None Provided")
        End Try
    End Function

    ''' <summary>
    ''' Creates the image table, whose IMAGEURL and Title columns are what AddImage writes and
    ''' SearchImg matches. Like the other creators, it needs the shared connection open and returns
    ''' False whatever happens.
    ''' </summary>
    Public Function CreateImageTable() As Boolean
        Try
            Dim qstr As String
            qstr = "CREATE TABLE [" & DatabaseSettings.BaseTableName & "_IMAGES](ID INT PRIMARY KEY IDENTITY(1,1),IMAGEURL VarChar(Max), Title VarChar(Max), IndexDate DATETIME);"
            DbCommand.CommandText = qstr
            DbCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Create Table Error")
            ELog.AddError(ex, "None Provided")
        End Try
    End Function

    ''' <summary>
    ''' Creates the email table, keeping only the address and its index date. The address column is
    ''' VARCHAR(8000) rather than Max, so stored addresses are limited to 8000 characters.
    ''' </summary>
    Public Function CreateEmailTable() As Boolean
        Try
            Dim qstr As String

            qstr = "CREATE TABLE [" & DatabaseSettings.BaseTableName & "_EMAIL ADDRESSES](ID INT PRIMARY KEY IDENTITY(1,1),EMAILADDRESS VARCHAR(8000), IndexDate DATETIME);"
            DbCommand.CommandText = qstr
            DbCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Create Table Error")
            ELog.AddError(ex, "None Provided")
        End Try
    End Function

    ''' <summary>
    ''' Searches pages for Find and shows the matches in Lv1, returning the number of match rows
    ''' added. The columns are rebuilt from the collection mode, then either the SQL table is
    ''' queried or every XML page index file is scanned. Only the columns are cleared, not the
    ''' items. The caller empties the list first if old rows should go, and the final no-match check
    ''' counts whatever items the list holds.
    ''' </summary>
    Public Function Search(ByVal Find As String, ByRef Lv1 As ListView) As Long
        Dim QStr As String
        Dim Item1 As ListViewItem

        Dim Item2 As ListViewItem.ListViewSubItem
        Dim H1 As ColumnHeader
        Dim h2 As ColumnHeader
        Dim Gotten As Boolean
        Dim res As Long
        Dim Reader As SqlDataReader

        Try
            Lv1.Columns.Clear()
            Select Case DatabaseSettings.DataCollectionMode
                ' Full modes get three equal columns, the third for preview text, and light modes
                ' get two. Any other mode adds no columns here.
                Case Database_Settings.enum_DataCollectionMode.Full_Text_Only, Database_Settings.enum_DataCollectionMode.Full_Text_Images, Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses
                    H1 = New ColumnHeader
                    H1.Text = "Title"
                    ' The / operator gives a Double that is rounded when stored in the integer
                    ' Width: a 500-pixel list gives 166.67, stored as 167.
                    H1.Width = Lv1.Width / 3
                    Lv1.Columns.Add(H1)
                    H1 = New ColumnHeader
                    H1.Text = "URL"
                    H1.Width = Lv1.Width / 3
                    Lv1.Columns.Add(H1)
                    H1 = New ColumnHeader
                    H1.Text = "Preview Text"
                    H1.Width = Lv1.Width / 3
                    Lv1.Columns.Add(H1)
                Case Database_Settings.enum_DataCollectionMode.Light_Text_Only, Database_Settings.enum_DataCollectionMode.Light_Text_Images, Database_Settings.enum_DataCollectionMode.Light_Text_Images_Email_Addresses
                    h2 = New ColumnHeader
                    h2.Text = "Title"
                    h2.Width = Lv1.Width / 2
                    Lv1.Columns.Add(h2)
                    h2 = New ColumnHeader
                    h2.Text = "URL"
                    h2.Width = Lv1.Width / 2
                    Lv1.Columns.Add(h2)
            End Select
            Select Case DatabaseSettings.DataServiceProvider
                Case Database_Settings.enum_DataBaseType.MSSQL
                    Select Case DatabaseSettings.DataCollectionMode
                        Case Database_Settings.enum_DataCollectionMode.Light_Text_Only, Database_Settings.enum_DataCollectionMode.Light_Text_Images, Database_Settings.enum_DataCollectionMode.Light_Text_Images_Email_Addresses
                            ' Find is sent as a parameter and wrapped in % on the server, so it
                            ' matches anywhere in the column, and any % or _ inside Find still
                            ' acts as a LIKE wildcard. Whether case is ignored depends on the
                            ' column's collation. Light modes search title and keywords only,
                            ' because the light table has no Content.
                            QStr = "SELECT * FROM [" & DatabaseSettings.BaseTableName & "_WEB PAGES] WHERE TITLE LIKE '%' + @Find + '%' OR KEYWORDS LIKE '%' + @Find + '%';"
                        Case Database_Settings.enum_DataCollectionMode.Full_Text_Only, Database_Settings.enum_DataCollectionMode.Full_Text_Images, Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses
                            ' Full modes also search Content. The conditions are joined with OR,
                            ' so a row matching in several columns is still returned once.
                            QStr = "SELECT * FROM [" & DatabaseSettings.BaseTableName & "_WEB PAGES] WHERE CONTENT LIKE '%' + @Find + '%' OR TITLE LIKE '%' + @Find + '%' OR KEYWORDS LIKE '%' + @Find + '%';"
                    End Select
                    DbCommand.CommandText = QStr
                    ' The shared command may still carry @Find from an earlier search, so the
                    ' collection is emptied before the new value is added.
                    DbCommand.Parameters.Clear()
                    ' A Nothing term is sent as an empty string, which makes the pattern %% and
                    ' matches every row whose searched columns are not NULL.
                    DbCommand.Parameters.AddWithValue("@Find", If(Find, ""))
                    DbCommand.ExecuteNonQuery()
                    Reader = DbCommand.ExecuteReader()
                    ' When the query returns nothing, the placeholder is added here. The list is
                    ' then non-empty, so the check after the provider switch does not add a second
                    ' one.
                    If Not Reader.HasRows Then
                        Item1 = New ListViewItem
                        Item1.Text = "No Matches Found"
                        Lv1.Items.Add(Item1)
                    End If
                    While Reader.Read
                        Item1 = New ListViewItem
                        ' Every row lists Title and URL; only the full table has the Content that the
                        ' preview column shows.
                        Item2 = New ListViewItem.ListViewSubItem
                        Item2.Text = Reader.Item("URL").ToString
                        Item1.SubItems.Add(Item2)
                        ' Titles may hold HTML entities, so they are decoded for display; for
                        ' example, &amp; is shown as &. The tooltip starts as the URL and is
                        ' replaced by the preview text in full modes.
                        Item1.Text = HttpUtility.HtmlDecode(Reader.Item("Title").ToString)
                        Item1.ToolTipText = Reader.Item("URL").ToString
                        Select Case DatabaseSettings.DataCollectionMode
                            Case Database_Settings.enum_DataCollectionMode.Full_Text_Only, Database_Settings.enum_DataCollectionMode.Full_Text_Images, Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses
                                Item2 = New ListViewItem.ListViewSubItem
                                ' Preview is up to 255 characters starting at the first match, or at
                                ' the start when only the title or keywords matched. For example, a
                                ' match at character 40 of a 1,000-character content gives
                                ' characters 40 to 294.
                                Item2.Text = Mid(Reader.Item("Content").ToString, Math.Max(InStr(LCase(Reader.Item("Content").ToString), LCase(Find)), 1), 255)
                                Item1.SubItems.Add(Item2)
                                Item1.ToolTipText = Item2.Text
                        End Select
                        ' res counts only real matches and never the placeholder rows, so a search
                        ' with no matches returns 0.
                        res = res + 1
                        Lv1.Items.Add(Item1)
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    Reader.Close()
                ' The XML store is any number of page index files matched by
                ' folder\base_SEARCH_*.XML; for example, folder D:\Data and base crawl give
                ' D:\Data\crawl_SEARCH_*.XML. Dir with a pattern returns the first matching file
                ' name, and Dir() with no arguments returns the next, ending with an empty string.
                Case Database_Settings.enum_DataBaseType.XML
                    Dim DirEntry As String
                    Dim p1 As XmlNodeList
                    Dim x1 As Long
                    Dim indexPath As String

                    indexPath = "//Pages/*"
                    DirEntry = Dir(DatabaseSettings.StorageFolder & "\" & DatabaseSettings.BaseTableName & "_SEARCH_*.XML", FileAttribute.Normal)
                    Do While DirEntry <> ""
                        Application.DoEvents()
                        If DirEntry <> "" Then
                            ' Dir returns only the file name, so the folder is joined on again
                            ' before loading.
                            SearchDocument.Load((DatabaseSettings.StorageFolder & "\" & DirEntry))
                            SearchElements = SearchDocument.DocumentElement
                            p1 = SearchElements.SelectNodes(indexPath)
                            If IsNothing(p1) Then
                                ' Jumps to the label that fetches the next file name, skipping
                                ' this file's records.
                                GoTo NextFile

                            Else


                                For x1 = 0 To p1.Count - 1
                                    System.Windows.Forms.Application.DoEvents()
                                    ' Title, Keywords and URL are attributes, and Content is a
                                    ' child element. When one is missing, its lookup gives Nothing
                                    ' and reading InnerText throws. The empty Catch then drops
                                    ' just that record, and the scan goes on.
                                    Try
                                        Gotten = False
                                        Select Case DatabaseSettings.DataCollectionMode
                                            Case Database_Settings.enum_DataCollectionMode.Full_Text_Only, Database_Settings.enum_DataCollectionMode.Full_Text_Images, Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses
                                                ' InStr returns the 1-based position of the match,
                                                ' or 0, and any nonzero position counts as True.
                                                ' Lowering both sides makes the match ignore case.
                                                ' An empty Find is found at position 1, so it
                                                ' matches every record.
                                                If InStr(LCase(p1.Item(x1).Attributes("Title").InnerText), LCase(Find)) Then
                                                    Gotten = True
                                                End If
                                                If InStr(LCase(p1.Item(x1).Attributes("Keywords").InnerText), LCase(Find)) Then
                                                    Gotten = True
                                                End If
                                                If InStr(LCase(p1.Item(x1)("Content").InnerText), LCase(Find)) Then
                                                    Gotten = True
                                                End If
                                            Case Database_Settings.enum_DataCollectionMode.Light_Text_Only, Database_Settings.enum_DataCollectionMode.Light_Text_Images, Database_Settings.enum_DataCollectionMode.Light_Text_Images_Email_Addresses
                                                If InStr(LCase(p1.Item(x1).Attributes("Title").InnerText), LCase(Find)) Then
                                                    Gotten = True
                                                End If
                                                If InStr(LCase(p1.Item(x1).Attributes("Keywords").InnerText), Find) Then
                                                    Gotten = True
                                                End If


                                        End Select
                                        ' Gotten is the OR of the field checks above, so a record
                                        ' matching in several fields is listed once.
                                        If Gotten Then
                                            Item1 = New ListViewItem

                                            Select Case DatabaseSettings.DataCollectionMode
                                                Case Database_Settings.enum_DataCollectionMode.Light_Text_Only, Database_Settings.enum_DataCollectionMode.Light_Text_Images, Database_Settings.enum_DataCollectionMode.Light_Text_Images_Email_Addresses
                                                    Item2 = New ListViewItem.ListViewSubItem
                                                    Item2.Text = p1.Item(x1).Attributes("URL").InnerText
                                                    Item1.ToolTipText = p1.Item(x1).Attributes("URL").InnerText
                                                    Item1.Text = HttpUtility.HtmlDecode(p1.Item(x1).Attributes("Title").InnerText)
                                                    Item1.SubItems.Add(Item2)
                                                    res = res + 1
                                                    Lv1.Items.Add(Item1)
                                                Case Database_Settings.enum_DataCollectionMode.Full_Text_Only, Database_Settings.enum_DataCollectionMode.Full_Text_Images, Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses
                                                    Item2 = New ListViewItem.ListViewSubItem
                                                    Item2.Text = p1.Item(x1).Attributes("URL").InnerText
                                                    Item1.SubItems.Add(Item2)
                                                    Item2 = New ListViewItem.ListViewSubItem
                                                    ' Uses the same preview rule as the SQL rows, and
                                                    ' the same text is computed again for the tooltip
                                                    ' below.
                                                    Item2.Text = Mid(p1.Item(x1)("Content").InnerText, Math.Max(InStr(LCase(p1.Item(x1)("Content").InnerText), LCase(Find)), 1), 255)
                                                    Item1.SubItems.Add(Item2)

                                                    Item1.Text = HttpUtility.HtmlDecode(p1.Item(x1).Attributes("Title").InnerText)
                                                    ' The tooltip joins the URL and the preview, so
                                                    ' hovering shows both where the page is and the text
                                                    ' around the match.
                                                    Item1.ToolTipText = p1.Item(x1).Attributes("URL").InnerText & " Preview Text: " & Mid(p1.Item(x1)("Content").InnerText, Math.Max(InStr(LCase(p1.Item(x1)("Content").InnerText), LCase(Find)), 1), 255)
                                                    res = res + 1
                                                    Lv1.Items.Add(Item1)
                                            End Select
                                        End If
                                    Catch

                                    End Try


                                Next
                            End If
                        End If
' Advances to the next matching file. Dir keeps the pattern from the first call, so another Dir
' call with a pattern in between would switch the listing to that pattern.
NextFile:
                        DirEntry = Dir()
                        SearchElements = Nothing
                    Loop
            End Select
            ' Covers the XML path, which has no HasRows test. A list that already holds items,
            ' including old ones, gets no placeholder.
            If Lv1.Items.Count = 0 Then
                Item1 = New ListViewItem
                Item1.Text = "No Matches Found"
                Lv1.Items.Add(Item1)
            End If

        Catch ex As Exception
            ' An open reader would block every later command on the shared connection.
            If Not IsNothing(Reader) Then Reader.Close()
            ELog.AddError(ex, "None Provided")
            ' The error row is appended after any matches already added, and res still returns the
            ' count reached before the failure.
            Item1 = New ListViewItem
            Item1.Text = "Error: No Matches Found"
            Lv1.Items.Add(Item1)
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Searches image records by title or image URL and lists them in Lv1, returning the number of
    ''' matches added. Headers are built only for modes that collect images, including Images_Only,
    ''' so in any other mode the list has no columns. As in Search, items are not cleared.
    ''' </summary>
    Public Function SearchImg(ByVal Find As String, ByRef Lv1 As ListView) As Long
        Dim QStr As String
        Dim Item1 As ListViewItem

        Dim Item2 As ListViewItem.ListViewSubItem
        Dim H As System.Windows.Forms.ColumnHeader
        Dim Gotten As Boolean
        Dim res As Long
        Dim Reader As SqlDataReader
        Try
            Lv1.Columns.Clear()
            Select Case DatabaseSettings.DataCollectionMode
                Case Database_Settings.enum_DataCollectionMode.Light_Text_Images, Database_Settings.enum_DataCollectionMode.Light_Text_Images_Email_Addresses, Database_Settings.enum_DataCollectionMode.Full_Text_Images, Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses, Database_Settings.enum_DataCollectionMode.Images_Only
                    H = New ColumnHeader
                    H.Text = "Title"
                    H.Width = Lv1.Width / 2
                    Lv1.Columns.Add(H)
                    H = New ColumnHeader
                    H.Text = "URL"
                    H.Width = Lv1.Width / 2
                    Lv1.Columns.Add(H)
            End Select
            Select Case DatabaseSettings.DataServiceProvider
                Case Database_Settings.enum_DataBaseType.MSSQL
                    ' Matches Find in the title or the image URL, with the same parameter handling
                    ' as the page search.
                    QStr = "SELECT * FROM [" & DatabaseSettings.BaseTableName & "_IMAGES] WHERE TITLE LIKE '%' + @Find + '%' OR IMAGEURL LIKE '%' + @Find + '%';"
                    DbCommand.CommandText = QStr
                    DbCommand.Parameters.Clear()
                    DbCommand.Parameters.AddWithValue("@Find", If(Find, ""))
                    DbCommand.ExecuteNonQuery()
                    Reader = DbCommand.ExecuteReader()
                    If Not Reader.HasRows Then
                        Item1 = New ListViewItem
                        Item1.Text = "No Matches Found"
                        Lv1.Items.Add(Item1)
                    End If

                    While Reader.Read
                        Item1 = New ListViewItem
                        Item2 = New ListViewItem.ListViewSubItem
                        Item2.Text = Reader.Item("IMAGEURL").ToString
                        Item1.Text = HttpUtility.HtmlDecode(Reader.Item("Title").ToString)
                        Item1.ToolTipText = Reader.Item("IMAGEURL").ToString
                        Item1.SubItems.Add(Item2)
                        res = res + 1
                        Lv1.Items.Add(Item1)
                        System.Windows.Forms.Application.DoEvents()

                    End While
                    Reader.Close()
                Case Database_Settings.enum_DataBaseType.XML
                    Dim DirEntry As String
                    Dim p1 As XmlNodeList
                    Dim x1 As Long
                    Dim indexPath As String

                    indexPath = "//Images/*"
                    ' Image index files follow folder\base_IMAGES_*.XML. Each child of an Images
                    ' element is one image record with Title and URL attributes, while the SQL
                    ' table names the same value IMAGEURL.
                    DirEntry = Dir(DatabaseSettings.StorageFolder & "\" & DatabaseSettings.BaseTableName & "_IMAGES_*.XML", FileAttribute.Normal)
                    Do While DirEntry <> ""
                        Application.DoEvents()
                        If DirEntry <> "" Then
                            SearchDocument.Load((DatabaseSettings.StorageFolder & "\" & DirEntry))
                            SearchElements = SearchDocument.DocumentElement
                            p1 = SearchElements.SelectNodes(indexPath)
                            If IsNothing(p1) Then
                                GoTo NextFile

                            Else


                                For x1 = 0 To p1.Count - 1
                                    System.Windows.Forms.Application.DoEvents()
                                    Try
                                        Gotten = False
                                        ' Both sides are lowered before InStr, so case is ignored
                                        ' and an empty Find matches every record. A missing
                                        ' attribute throws, and the empty Catch skips that record.
                                        If InStr(LCase(p1.Item(x1).Attributes("Title").InnerText), LCase(Find)) Then
                                            Gotten = True
                                        End If
                                        If InStr(LCase(p1.Item(x1).Attributes("URL").InnerText), LCase(Find)) Then
                                            Gotten = True
                                        End If
                                        If Gotten Then
                                            Item1 = New ListViewItem
                                            Item2 = New ListViewItem.ListViewSubItem
                                            Item2.Text = p1.Item(x1).Attributes("URL").InnerText
                                            Item1.ToolTipText = p1.Item(x1).Attributes("URL").InnerText
                                            Item1.Text = HttpUtility.HtmlDecode(p1.Item(x1).Attributes("Title").InnerText)
                                            Item1.SubItems.Add(Item2)
                                            res = res + 1
                                            Lv1.Items.Add(Item1)
                                        End If
                                    Catch

                                    End Try


                                Next
                            End If
                        End If
NextFile:
                        DirEntry = Dir()
                        SearchElements = Nothing
                    Loop
            End Select
            If Lv1.Items.Count = 0 Then
                Item1 = New ListViewItem
                Item1.Text = "No Matches Found"
                Lv1.Items.Add(Item1)
            End If


        Catch ex As Exception
            ' An open reader would block every later command on the shared connection.
            If Not IsNothing(Reader) Then Reader.Close()
            ELog.AddError(ex, "None Provided")
            Item1 = New ListViewItem
            Item1.Text = "Error: No Matches Found"
            Lv1.Items.Add(Item1)
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Searches collected email addresses for Find and lists each match as one full-width row with
    ''' no sub-items, returning the number of matches added.
    ''' </summary>
    Public Function SearchEM(ByVal Find As String, ByRef Lv1 As ListView) As Long
        Dim QStr As String
        Dim Item1 As ListViewItem

        Dim Item2 As ListViewItem.ListViewSubItem
        Dim H As System.Windows.Forms.ColumnHeader
        Dim Gotten As Boolean
        Dim res As Long
        Dim Reader As SqlDataReader
        Try
            Lv1.Columns.Clear()
            H = New ColumnHeader
            H.Text = "E-Mail Address"
            H.Width = Lv1.Width
            Lv1.Columns.Add(H)
            Select Case DatabaseSettings.DataServiceProvider
                Case Database_Settings.enum_DataBaseType.MSSQL
                    ' Only the address column is searched, and Find matches anywhere in it, so a
                    ' domain fragment finds every address that contains it.
                    QStr = "SELECT * FROM [" & DatabaseSettings.BaseTableName & "_EMAIL ADDRESSES] WHERE EMAILADDRESS LIKE '%' + @Find + '%';"
                    DbCommand.CommandText = QStr
                    DbCommand.Parameters.Clear()
                    DbCommand.Parameters.AddWithValue("@Find", If(Find, ""))
                    DbCommand.ExecuteNonQuery()
                    Reader = DbCommand.ExecuteReader()

                    If Not Reader.HasRows Then
                        Item1 = New ListViewItem
                        Item1.Text = "No Matches Found"
                        Lv1.Items.Add(Item1)
                    End If

                    While Reader.Read
                        Item1 = New ListViewItem
                        Item2 = New ListViewItem.ListViewSubItem
                        Item1.Text = Reader.Item("EMAILADDRESS").ToString

                        res = res + 1
                        Lv1.Items.Add(Item1)
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    Reader.Close()
                Case Database_Settings.enum_DataBaseType.XML
                    Dim DirEntry As String
                    Dim p1 As XmlNodeList
                    Dim x1 As Long
                    Dim indexPath As String

                    indexPath = "//EmailAddresses/*"
                    ' Email index files follow folder\base_EMAIL_*.XML. Each child of an
                    ' EmailAddresses element holds one address as its text, not as an attribute.
                    DirEntry = Dir(DatabaseSettings.StorageFolder & "\" & DatabaseSettings.BaseTableName & "_EMAIL_*.XML", FileAttribute.Normal)
                    Do While DirEntry <> ""
                        Application.DoEvents()
                        If DirEntry <> "" Then
                            SearchDocument.Load((DatabaseSettings.StorageFolder & "\" & DirEntry))
                            SearchElements = SearchDocument.DocumentElement
                            p1 = SearchElements.SelectNodes(indexPath)
                            If IsNothing(p1) Then
                                GoTo NextFile

                            Else


                                For x1 = 0 To p1.Count - 1
                                    System.Windows.Forms.Application.DoEvents()
                                    Try
                                        Gotten = False
                                        ' The record's whole text content is compared, lowered on
                                        ' both sides, so case is ignored.
                                        If InStr(LCase(p1.Item(x1).InnerText), LCase(Find)) Then
                                            Gotten = True
                                        End If
                                        If Gotten Then
                                            Item1 = New ListViewItem

                                            Item1.ToolTipText = p1.Item(x1).InnerText
                                            Item1.Text = p1.Item(x1).InnerText
                                            res = res + 1
                                            Lv1.Items.Add(Item1)

                                        End If
                                    Catch

                                    End Try


                                Next
                            End If
                        End If
NextFile:
                        DirEntry = Dir()
                        SearchElements = Nothing
                    Loop
            End Select
            If Lv1.Items.Count = 0 Then
                Item1 = New ListViewItem
                Item1.Text = "No Matches Found"
                Lv1.Items.Add(Item1)
            End If

        Catch ex As Exception
            ' An open reader would block every later command on the shared connection.
            If Not IsNothing(Reader) Then Reader.Close()
            ELog.AddError(ex, "None Provided")
            Item1 = New ListViewItem
            Item1.Text = "Error: No Matches Found"
            Lv1.Items.Add(Item1)
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Totals the page records of every session known to Sess_Mgr: table rows for SQL sessions and
    ''' page nodes for XML sessions. The result comes from assignments to the function name, as
    ''' there is no Return. Each SQL session's settings replace DatabaseSettings, and the shared
    ''' connection is opened and then closed. Afterwards, the instance holds the last SQL session's
    ''' settings and no open connection, so set the settings and call InitSQL again before further
    ''' SQL work.
    ''' </summary>
    Public Function GlobalRecordCount() As Long
        Dim tdom As XmlDocument = New XmlDocument
        Dim t2 As XmlElement
        Dim Reader As SqlDataReader
        Dim QStr As String

        Dim DirEntry As String
        Dim p1 As XmlNodeList
        Dim indexPath As String
        Dim temps As CrawlerSession

        Dim coll As Collection
        Dim v As Object
        GlobalRecordCount = 0
        ' A failing statement is skipped and execution resumes at the next one, so an unreachable
        ' database or unreadable file does not stop the loop over the remaining sessions.
        On Error Resume Next
        coll = Sess_Mgr.GetSessionList
        For Each v In coll
            ' temps.DataService holds that session's settings, which give its provider, base name
            ' and folder.
            temps = Sess_Mgr.GetSession(v)
            Select Case temps.DataService.DataServiceProvider
                Case Database_Settings.enum_DataBaseType.MSSQL
                    ' The session's own settings open this instance's connection for the count.
                    DatabaseSettings = temps.DataService
                    InitSQL()
                    QStr = "SELECT COUNT(ID) AS RECCOUNT FROM [" & DatabaseSettings.BaseTableName & "_WEB PAGES];"
                    DbCommand.CommandText = QStr
                    Reader = DbCommand.ExecuteReader()
                    If Reader.Read Then
                        ' The count arrives as an Object and is converted when added to the Long
                        ' total; for example, counts of 120 and 35 from two sessions give 155.
                        GlobalRecordCount = GlobalRecordCount + Reader.Item("RECCOUNT")
                    End If
                    Reader.Close()
                    CloseSQL()

                ' Each _SEARCH_ file is loaded into the local document, so SearchDocument, which
                ' the searches use, is left unchanged. Its page nodes are then added to the total.
                Case Database_Settings.enum_DataBaseType.XML
                    indexPath = "//Pages/*"
                    DirEntry = Dir(temps.DataService.StorageFolder & "\" & temps.DataService.BaseTableName & "_SEARCH_*.XML", FileAttribute.Normal)
                    Do While DirEntry <> ""

                        If DirEntry <> "" Then
                            tdom.Load((temps.DataService.StorageFolder & "\" & DirEntry))
                            t2 = tdom.DocumentElement
                            p1 = t2.SelectNodes(indexPath)
                            If IsNothing(p1) Then

                            Else
                                GlobalRecordCount = GlobalRecordCount + p1.Count
                            End If
                        End If
                        DirEntry = Dir()
                    Loop

            End Select
        Next
    End Function
#Region "DataServices"
    ''' <summary>
    ''' Stores or refreshes one full page record. On SQL Server, one batch updates the row with the
    ''' same URL if there is one, otherwise it inserts a row with the next identity ID, so URL acts
    ''' as the key. Values are written as literals with single quotes doubled, so it's becomes
    ''' 'it''s'. There is no Try here, so SQL errors reach the caller.
    ''' </summary>
    Public Function AddFull(ByVal wIndexInfo As DSIndexInfo)
        Dim qstr As String

        Select Case DatabaseSettings.DataServiceProvider
            Case Database_Settings.enum_DataBaseType.MSSQL, Database_Settings.enum_DataBaseType.ACCESS
                ' An empty or Nothing Content skips the write entirely, because VB compares
                ' Nothing as equal to an empty string.
                If wIndexInfo.Content <> "" Then
                    qstr = "IF EXISTS(SELECT * FROM [" & DatabaseSettings.BaseTableName & "_Web Pages] WHERE URL = '" & wIndexInfo.Path.Replace("'", "''") & "') UPDATE [" & DatabaseSettings.BaseTableName & "_Web Pages] SET URL='" & wIndexInfo.Path.Replace("'", "''") & "', Title='" & wIndexInfo.Title.Replace("'", "''") & "', Keywords='" & wIndexInfo.Keywords.Replace("'", "''") & "', IndexDate='" & wIndexInfo.IndexDate.ToString("s") & "', Content='" & wIndexInfo.Content.Replace("'", "''") & "' WHERE URL='" & wIndexInfo.Path.Replace("'", "''") & "' ELSE INSERT INTO [" & DatabaseSettings.BaseTableName & "_Web Pages] (URL,Title,Keywords,IndexDate,Content)  values ('" & wIndexInfo.Path.Replace("'", "''") & "','" & wIndexInfo.Title.Replace("'", "''") & "','" & wIndexInfo.Keywords.Replace("'", "''") & "','" & wIndexInfo.IndexDate.ToString("s") & "','" & wIndexInfo.Content.Replace("'", "''") & "');"

                    DbCommand.CommandText = qstr
                    DbCommand.ExecuteNonQuery()
                End If
            Case Database_Settings.enum_DataBaseType.XML
                ' The XML store is addressed by folder plus base name. For example, folder
                ' C:\Index and base site give C:\Index\site. It is set before every add so xDs
                ' writes under this instance's settings. The workers share xDs and its files, so each
                ' add holds xDs until its write is done.
                SyncLock xDs
                xDs.SessionName = DatabaseSettings.StorageFolder & "\" & DatabaseSettings.BaseTableName
                xDs.AddFull(wIndexInfo)
                End SyncLock

        End Select
    End Function

    ''' <summary>
    ''' Stores or refreshes one page record without content, using the same URL-keyed
    ''' update-or-insert batch as AddFull. Unlike AddFull, it writes whatever the fields hold, and
    ''' any error, SQL or XML, is logged and swallowed instead of reaching the caller.
    ''' </summary>
    Public Function AddLight(ByVal wIndexInfo As DSIndexInfo)

        Dim qstr As String
        Try
            Select Case DatabaseSettings.DataServiceProvider
                Case Database_Settings.enum_DataBaseType.MSSQL, Database_Settings.enum_DataBaseType.ACCESS
                    ' Path, Title and Keywords must not be Nothing, because String.Replace is
                    ' called on each. IndexDate is sent as sortable ISO text ("s"), which SQL
                    ' Server reads the same way whatever the client's culture.
                    qstr = "IF EXISTS(SELECT * FROM [" & DatabaseSettings.BaseTableName & "_Web Pages] WHERE URL = '" & wIndexInfo.Path.Replace("'", "''") & "') UPDATE [" & DatabaseSettings.BaseTableName & "_Web Pages] SET URL='" & wIndexInfo.Path.Replace("'", "''") & "', Title='" & wIndexInfo.Title.Replace("'", "''") & "', Keywords='" & wIndexInfo.Keywords.Replace("'", "''") & "', IndexDate='" & wIndexInfo.IndexDate.ToString("s") & "' WHERE URL='" & wIndexInfo.Path.Replace("'", "''") & "' ELSE INSERT INTO [" & DatabaseSettings.BaseTableName & "_WEB PAGES] (URL,Title,Keywords,IndexDate)  values ('" & wIndexInfo.Path.Replace("'", "''") & "','" & wIndexInfo.Title.Replace("'", "''") & "','" & wIndexInfo.Keywords.Replace("'", "''") & "','" & wIndexInfo.IndexDate.ToString("s") & "');"
                    DbCommand.CommandText = qstr
                    DbCommand.ExecuteNonQuery()
                Case Database_Settings.enum_DataBaseType.XML
                    SyncLock xDs
                    xDs.SessionName = DatabaseSettings.StorageFolder & "\" & DatabaseSettings.BaseTableName
                    xDs.AddLight(wIndexInfo)
                    End SyncLock

            End Select
        Catch ex As Exception
            ELog.AddError(ex, "None Provided")
        End Try

    End Function

    ''' <summary>
    ''' Stores or refreshes one image record keyed on IMAGEURL, and does nothing when Path is empty
    ''' or Nothing. Title goes through the VB Replace function rather than String.Replace, so a
    ''' Nothing title does not throw and is stored as an empty string. Errors are not caught here.
    ''' </summary>
    Public Function AddImage(ByVal wIndexInfo As DSIndexInfo)
        Dim qstr As String

        If wIndexInfo.Path <> "" Then
            Select Case DatabaseSettings.DataServiceProvider
                Case Database_Settings.enum_DataBaseType.MSSQL, Database_Settings.enum_DataBaseType.ACCESS
                    qstr = "IF EXISTS(SELECT * FROM [" & DatabaseSettings.BaseTableName & "_Images] WHERE IMAGEURL = '" & wIndexInfo.Path.Replace("'", "''") & "') UPDATE [" & DatabaseSettings.BaseTableName & "_Images] SET IMAGEURL='" & wIndexInfo.Path.Replace("'", "''") & "', IndexDate='" & wIndexInfo.IndexDate.ToString("s") & "', Title='" & Replace(wIndexInfo.Title, "'", "''") & "' WHERE IMAGEURL='" & wIndexInfo.Path.Replace("'", "''") & "' ELSE INSERT INTO [" & DatabaseSettings.BaseTableName & "_Images] (IMAGEURL,IndexDate, Title)  values ('" & wIndexInfo.Path.Replace("'", "''") & "','" & wIndexInfo.IndexDate.ToString("s") & "','" & Replace(wIndexInfo.Title, "'", "''") & "');"

                    DbCommand.CommandText = qstr
                    DbCommand.ExecuteNonQuery()
                Case Database_Settings.enum_DataBaseType.XML
                    SyncLock xDs
                    xDs.SessionName = DatabaseSettings.StorageFolder & "\" & DatabaseSettings.BaseTableName
                    xDs.AddImage(wIndexInfo)
                    End SyncLock
            End Select
        End If
    End Function

#Region "AddEmail"
    ''' <summary>
    ''' Stores or refreshes one email address, and does nothing when the address is empty or
    ''' Nothing. An address already present only has its IndexDate updated, so each address appears
    ''' once in the table. Errors are not caught here.
    ''' </summary>
    Public Function AddEmail(ByVal wIndexInfo As DSIndexInfo)
        Dim qstr As String

        If Not wIndexInfo.EmailAddress = "" Then
            Select Case DatabaseSettings.DataServiceProvider
                Case Database_Settings.enum_DataBaseType.ACCESS, Database_Settings.enum_DataBaseType.MSSQL

                    qstr = "IF EXISTS(SELECT * FROM [" & DatabaseSettings.BaseTableName & "_EMAIL ADDRESSES] WHERE EMAILADDRESS = '" & wIndexInfo.EmailAddress.Replace("'", "''") & "') UPDATE [" & DatabaseSettings.BaseTableName & "_EMAIL ADDRESSES] SET EMAILADDRESS='" & wIndexInfo.EmailAddress.Replace("'", "''") & "', IndexDate='" & wIndexInfo.IndexDate.ToString("s") & "' WHERE EMAILADDRESS='" & wIndexInfo.EmailAddress.Replace("'", "''") & "' ELSE INSERT INTO [" & DatabaseSettings.BaseTableName & "_EMAIL ADDRESSES] (EMAILADDRESS,IndexDate)  values ('" & wIndexInfo.EmailAddress.Replace("'", "''") & "','" & wIndexInfo.IndexDate.ToString("s") & "');"
                    DbCommand.CommandText = qstr
                    DbCommand.ExecuteNonQuery()
                Case Database_Settings.enum_DataBaseType.XML
                    SyncLock xDs
                    xDs.SessionName = DatabaseSettings.StorageFolder & "\" & DatabaseSettings.BaseTableName
                    xDs.AddEmail(wIndexInfo)
                    End SyncLock


            End Select

        End If
    End Function
#End Region

#End Region

    ''' <summary>
    ''' Opens a fresh connection from the current connection string and binds the shared command to
    ''' it. Call it after DatabaseSettings holds the target settings and before any SQL table,
    ''' search or add work. It returns True when the connection opened, and otherwise logs the error
    ''' and returns False.
    ''' </summary>
    Public Function InitSQL() As Boolean
        Try
            DbConnection = New SqlClient.SqlConnection(DatabaseSettings.SQLConnectionString)
            DbCommand.Connection = DbConnection
            DbCommand.Connection.Open()
            Return True
        Catch ex As Exception
            ELog.AddError(ex, "None Provided")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the shared connection and sets it to Nothing. A second call without InitSQL in
    ''' between throws on the Nothing reference, and that error is caught and logged.
    ''' </summary>
    Public Function CloseSQL()
        Try
            DbConnection.Close()
            DbConnection = Nothing
        Catch ex As Exception
            ELog.AddError(ex, "None Provided")
        End Try
    End Function

    ''' <summary>
    ''' Starts with a fresh Database_Settings so the field is never Nothing. The shared command has
    ''' no connection until InitSQL runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        DatabaseSettings = New Database_Settings
    End Sub

End Class
