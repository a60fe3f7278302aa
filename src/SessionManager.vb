' Stores crawler session settings in Data\Sessions.xml under the application folder and reads them
' back, with one Session element per session under the document root. AddSession appends a new
' element, EditSession clears and rebuilds an existing one in place, and GetSession turns one back
' into a CrawlerSession. SessionExists, GetSessionList and RemoveSession look up, list or delete a
' session by its Name attribute. Every method loads the file fresh, and those that change it save
' it whole, so no state is held between calls. AutoSession uses GetSessionList and GetSession to
' start and end sessions on a weekly timetable, and Option Compare Text makes the = and <> string
' tests here case-insensitive.
Option Compare Text
Option Explicit On

Imports System.Xml

''' <summary>
''' Holds no fields, and each call works on its own XmlDocument. The element layout written by
''' AddSession and EditSession must match the paths GetSession reads, so a change to one needs the
''' same change in the others.
''' </summary>
Public Class SessionManager
    ''' <summary>
    ''' Builds a full Session element from s_Session, appends it as the last child of the document
    ''' root, then saves. It does not look for an existing session with the same name; with
    ''' duplicates, the lookups in the other methods act on the first match in document order.
    ''' LastIP is always written as "0" here, whatever the session holds. Declared without a return
    ''' type, it returns Nothing.
    ''' </summary>
    Public Function AddSession(ByVal s_Session As CrawlerSession)
        Dim attrib As XmlAttribute
        Dim xmldoc As New XmlDocument
        ' Load throws if the file is missing or is not well-formed XML, and this happens before
        ' anything is built.
        xmldoc.Load(Application.StartupPath & "\Data\Sessions.xml")

        Dim sess As XmlElement

        With s_Session
            ' The element is created by xmldoc but stays detached until the last step, so a
            ' failure partway through leaves the file on disk unchanged.
            sess = xmldoc.CreateElement("Session")
            Dim crawler As XmlElement
            Dim xnode As XmlElement

            'add the session name attribute to the session node
            attrib = xmldoc.CreateAttribute("Name")
            ' Typed text is assigned through InnerText, so a & or < in it is stored escaped and
            ' read back as typed. Numbers and enums go through InnerXml.
            attrib.InnerText = .Name
            sess.Attributes.Append(attrib)

            'add the crawler node and its attributes
            crawler = xmldoc.CreateElement("Crawler")

            attrib = xmldoc.CreateAttribute("Mode")
            ' CStr of an enum gives its numeric value as text, such as "1", which GetSession turns
            ' back into the enum with CType.
            attrib.InnerXml = CStr(.CrawlerMode)
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("SubMode")
            attrib.InnerXml = CStr(.FreewillMode)
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("LastIP")
            attrib.InnerXml = "0"
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("StartIP")
            attrib.InnerXml = .StartIP
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("EndIP")
            attrib.InnerXml = .EndIP
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("Workers")
            attrib.InnerXml = CStr(.Workers)
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("HomePageOnly")
            ' CStr of a Boolean gives "True" or "False", the form CBool accepts when GetSession
            ' reads it back.
            attrib.InnerXml = CStr(.HomePageOnly)
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("DownloadSizeLimit")
            attrib.InnerXml = CStr(.DownloadSizeLimit)
            crawler.Attributes.Append(attrib)

            'add all the sites in the session to the crawler node
            Dim i As Short
            Dim strsite As String
            ' The lists are indexed from 1 to Count, and CShort makes a count above 32767 throw
            ' OverflowException. An empty list writes no Site elements.
            For i = 1 To CShort(.SiteList.Count)
                xnode = xmldoc.CreateElement("Site")
                strsite = CStr(.SiteList(i))
                If strsite.EndsWith("/") Then

                Else
                    strsite = strsite & "/"
                End If
                xnode.InnerText = strsite
                crawler.AppendChild(xnode)
            Next i

            'append crawler node to session node
            sess.AppendChild(crawler)

            'data service node section>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
            crawler = xmldoc.CreateElement("DataService")

            attrib = xmldoc.CreateAttribute("Type")
            attrib.InnerXml = CStr(.DataService.DataServiceProvider)
            crawler.Attributes.Append(attrib)

            'add server
            xnode = xmldoc.CreateElement("Server")
            ' The server name goes in as element text, and the authentication mode goes in as a
            ' numeric attribute on the same element.
            xnode.InnerText = .DataService.ServerName

            attrib = xmldoc.CreateAttribute("AuthenticationMode")
            attrib.InnerXml = CStr(.DataService.SQLAuthenticationMode)
            xnode.Attributes.Append(attrib)
            crawler.AppendChild(xnode)

            'add database
            xnode = xmldoc.CreateElement("Database")
            ' Database, BaseTable, UserName and Password are each stored as element text, which
            ' GetSession reads back through InnerText.
            xnode.InnerText = .DataService.DataBaseName
            crawler.AppendChild(xnode)

            'add base table
            xnode = xmldoc.CreateElement("BaseTable")
            xnode.InnerText = .DataService.BaseTableName
            crawler.AppendChild(xnode)

            'add user name
            xnode = xmldoc.CreateElement("UserName")
            xnode.InnerText = .DataService.UserName
            crawler.AppendChild(xnode)

            'add password
            xnode = xmldoc.CreateElement("Password")
            xnode.InnerText = .DataService.Password
            crawler.AppendChild(xnode)

            'add the DataService node to the session node
            sess.AppendChild(crawler)

            'add the storageFolder node to the DataService node
            xnode = xmldoc.CreateElement("StorageFolder")
            ' StorageFolder is added after DataService is already attached. Appending the same
            ' element to sess again below moves it to the end rather than copying it, so Session
            ' keeps a single DataService child.
            xnode.InnerText = .DataService.StorageFolder

            'add the StorageFolder node to the DataService node
            crawler.AppendChild(xnode)

            'add the DataService node to the session node
            sess.AppendChild(crawler)

            'add data collection mode
            crawler = xmldoc.CreateElement("DataCollectionMode")
            ' DataCollectionMode is a direct child of Session, not of DataService, and that is
            ' where GetSession looks for it.
            crawler.InnerXml = CStr(.DataService.DataCollectionMode)
            sess.AppendChild(crawler)

            'filtering node section>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
            crawler = xmldoc.CreateElement("Filtering")

            'add keywords
            Dim j As Short
            ' KeyMust and KeyNot elements share the Filtering parent. GetSession tells them apart
            ' by element name, so their order here does not matter.
            For j = 1 To CShort(.KeywordMust.Count)
                xnode = xmldoc.CreateElement("KeyMust")
                xnode.InnerText = CStr(.KeywordMust(j))
                crawler.AppendChild(xnode)
            Next j

            For j = 1 To CShort(.KeywordNot.Count)
                xnode = xmldoc.CreateElement("KeyNot")
                xnode.InnerText = CStr(.KeywordNot(j))
                crawler.AppendChild(xnode)
            Next j

            'add scripts removal node
            xnode = xmldoc.CreateElement("RemoveScripts")
            ' RemoveScripts and RemoveHTMLTAGS hold "True" or "False" as element text rather than
            ' as attributes.
            xnode.InnerXml = CStr(.RemoveScripts)
            crawler.AppendChild(xnode)

            xnode = xmldoc.CreateElement("RemoveHTMLTAGS")
            xnode.InnerXml = CStr(.RemoveHtmlTags)
            crawler.AppendChild(xnode)

            sess.AppendChild(crawler)

            'scheduling node section>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
            crawler = xmldoc.CreateElement("Scheduling")

            'add mode
            attrib = xmldoc.CreateAttribute("Mode")
            ' Mode holds the numeric value of the scheduling enum, and AutoSession acts only on
            ' sessions whose mode is WeeklySchedule.
            attrib.InnerXml = CStr(.Scheduling.Mode)
            crawler.Attributes.Append(attrib)

            'add auto restart
            attrib = xmldoc.CreateAttribute("AutoRestart")
            attrib.InnerXml = CStr(.Scheduling.AutoRestart)
            crawler.Attributes.Append(attrib)

            'add sunday schedule
            xnode = xmldoc.CreateElement("Sunday")
            ' Each day element carries Start and Stop as attributes and its Enabled flag as text.
            ' The times are kept as the strings in the session, and AutoSession later parses them
            ' with CDate.
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Sunday.StartTime
            Dim attrib2 As XmlAttribute = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Sunday.StopTime
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            ' Setting InnerXml replaces only child nodes, not attributes, so the Start and Stop
            ' attributes appended just above survive.
            xnode.InnerXml = CStr(.Scheduling.Sunday.Enabled)
            crawler.AppendChild(xnode)

            'add monday schedule
            xnode = xmldoc.CreateElement("Monday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Monday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Monday.StopTime
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            xnode.InnerXml = CStr(.Scheduling.Monday.Enabled)
            crawler.AppendChild(xnode)

            'add tuesday schedule
            xnode = xmldoc.CreateElement("Tuesday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Tuesday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Tuesday.StopTime
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            xnode.InnerXml = CStr(.Scheduling.Tuesday.Enabled)
            crawler.AppendChild(xnode)

            'add wednesday schedule
            xnode = xmldoc.CreateElement("Wednesday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Wednesday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Wednesday.StopTime

            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            xnode.InnerXml = CStr(.Scheduling.Wednesday.Enabled)
            crawler.AppendChild(xnode)

            'add thursday schedule
            xnode = xmldoc.CreateElement("Thursday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Thursday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Thursday.StopTime
            ' Here the text is set before the attributes are added. InnerXml touches only children
            ' and Append touches only attributes, so the result is the same as for the other days.
            xnode.InnerXml = CStr(.Scheduling.Thursday.Enabled)
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)

            crawler.AppendChild(xnode)

            'add friday schedule
            xnode = xmldoc.CreateElement("Friday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Friday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Friday.StopTime
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            xnode.InnerXml = CStr(.Scheduling.Friday.Enabled)
            crawler.AppendChild(xnode)

            'add saturday schedule
            xnode = xmldoc.CreateElement("Saturday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Saturday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Saturday.StopTime
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            xnode.InnerXml = CStr(.Scheduling.Saturday.Enabled)
            crawler.AppendChild(xnode)

            sess.AppendChild(crawler)
        End With
        ' The session becomes the last child of the root, so GetSessionList returns sessions in
        ' the order they were added.
        xmldoc.DocumentElement.AppendChild(sess)
        ' Save overwrites the whole file with the loaded content plus the new element.
        xmldoc.Save(Application.StartupPath & "\Data\Sessions.xml")
    End Function
    ''' <summary>
    ''' Rewrites the existing session found by s_Session.Name with the values in s_Session, saving
    ''' it under NewName when one is given and under the same name otherwise. Because the lookup
    ''' uses s_Session.Name, a rename passes the object with its current name and gives the new name
    ''' separately. It also creates a QueueService for the session and hands it the site list.
    ''' Unlike AddSession, it writes LastIP from s_Session.LastIPAddress.
    ''' </summary>
    Public Function EditSession(ByVal s_Session As CrawlerSession, Optional ByVal NewName As String = "")
        Dim attrib As XmlAttribute
        Dim xmldoc As New XmlDocument

        ' With Option Compare Text this test is case-insensitive; an omitted NewName keeps the
        ' current name.
        If NewName = "" Then
            NewName = s_Session.Name
        End If

        xmldoc.Load(Application.StartupPath & "\Data\Sessions.xml")

        Dim parent As XmlElement = xmldoc.DocumentElement
        ' The session must already exist. Otherwise sess is Nothing and RemoveAll throws.
        Dim sess As XmlElement = CType(parent.SelectSingleNode("//Sessions/Session[@Name = " & Tools.XPathLiteral(s_Session.Name) & "]"), XmlElement)

        With s_Session

            ' RemoveAll clears every attribute and child, so the Name attribute and all sections
            ' must be rebuilt below. The element itself keeps its place among its siblings.
            sess.RemoveAll()

            'add the session name attribute to the session node
            attrib = xmldoc.CreateAttribute("Name")
            attrib.InnerText = NewName
            sess.Attributes.Append(attrib)

            'add the crawler node and its attributes
            Dim crawler As XmlElement
            Dim xnode As XmlElement
            crawler = xmldoc.CreateElement("Crawler")

            attrib = xmldoc.CreateAttribute("Mode")
            attrib.InnerXml = CStr(.CrawlerMode)
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("SubMode")
            attrib.InnerXml = CStr(.FreewillMode)
            crawler.Attributes.Append(attrib)

            ' The attribute order here differs from AddSession, which does no harm because
            ' GetSession reads attributes by name.
            attrib = xmldoc.CreateAttribute("Workers")
            attrib.InnerXml = CStr(.Workers)
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("LastIP")
            attrib.InnerXml = .LastIPAddress
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("StartIP")
            attrib.InnerXml = .StartIP
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("EndIP")
            attrib.InnerXml = .EndIP
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("HomePageOnly")
            attrib.InnerXml = CStr(.HomePageOnly)
            crawler.Attributes.Append(attrib)

            attrib = xmldoc.CreateAttribute("DownloadSizeLimit")
            attrib.InnerXml = CStr(.DownloadSizeLimit)
            crawler.Attributes.Append(attrib)

            'add a queue item to the queueservice to ensure that a queue directory for the workers
            'exists for this newly added session
            Dim SessionQueue As New QueueService
            SessionQueue.WorkingDirectory = .Name

            'add all the sites in the session to the crawler node
            Dim i As Short
            Dim strSite As String
            For i = 1 To CShort(.SiteList.Count)
                xnode = xmldoc.CreateElement("Site")
                'this autocorrects the sites in the session such that they all have a trailing
                'forward slash
                strSite = CStr(.SiteList(i))
                If strSite.EndsWith("/") Then

                Else
                    strSite = strSite & "/"
                End If
                xnode.InnerText = strSite
                crawler.AppendChild(xnode)
            Next i
            ' The queue receives the SiteList collection as passed in; the slash-appended strings
            ' exist only in the XML copy.
            SessionQueue.Add(.SiteList)

            'append crawler node to session node
            sess.AppendChild(crawler)

            'data service node section>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
            crawler = xmldoc.CreateElement("DataService")

            attrib = xmldoc.CreateAttribute("Type")
            attrib.InnerXml = CStr(.DataService.DataServiceProvider)
            crawler.Attributes.Append(attrib)

            'add server
            xnode = xmldoc.CreateElement("Server")
            xnode.InnerText = .DataService.ServerName
            attrib = xmldoc.CreateAttribute("AuthenticationMode")
            attrib.InnerXml = CStr(.DataService.SQLAuthenticationMode)
            xnode.Attributes.Append(attrib)
            crawler.AppendChild(xnode)

            'add database
            xnode = xmldoc.CreateElement("Database")
            xnode.InnerText = .DataService.DataBaseName
            crawler.AppendChild(xnode)

            'add base table
            xnode = xmldoc.CreateElement("BaseTable")
            xnode.InnerText = .DataService.BaseTableName
            crawler.AppendChild(xnode)

            'add user name
            xnode = xmldoc.CreateElement("UserName")
            xnode.InnerText = .DataService.UserName
            crawler.AppendChild(xnode)

            'add password
            xnode = xmldoc.CreateElement("Password")
            xnode.InnerText = .DataService.Password
            crawler.AppendChild(xnode)

            'add the DataService node to the session node
            sess.AppendChild(crawler)

            'add the storageFolder node to the DataService node
            xnode = xmldoc.CreateElement("StorageFolder")
            ' As in AddSession, appending DataService again after adding StorageFolder moves the
            ' same element rather than duplicating it.
            xnode.InnerText = .DataService.StorageFolder

            'add the StorageFolder node to the DataService node
            crawler.AppendChild(xnode)

            'add the DataService node to the session node
            sess.AppendChild(crawler)

            'add data collection mode
            crawler = xmldoc.CreateElement("DataCollectionMode")
            ' It is stored as a sibling of DataService under Session, which is the path GetSession
            ' reads.
            crawler.InnerXml = CStr(.DataService.DataCollectionMode)
            sess.AppendChild(crawler)

            'filtering node section>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
            crawler = xmldoc.CreateElement("Filtering")

            'add keywords
            Dim j As Short
            For j = 1 To CShort(.KeywordMust.Count)
                xnode = xmldoc.CreateElement("KeyMust")
                xnode.InnerText = CStr(.KeywordMust(j))
                crawler.AppendChild(xnode)
            Next j

            For j = 1 To CShort(.KeywordNot.Count)
                xnode = xmldoc.CreateElement("KeyNot")
                xnode.InnerText = CStr(.KeywordNot(j))
                crawler.AppendChild(xnode)
            Next j

            'add scripts removal node
            xnode = xmldoc.CreateElement("RemoveScripts")
            xnode.InnerXml = CStr(.RemoveScripts)
            crawler.AppendChild(xnode)

            xnode = xmldoc.CreateElement("RemoveHTMLTAGS")
            xnode.InnerXml = CStr(.RemoveHtmlTags)
            crawler.AppendChild(xnode)

            sess.AppendChild(crawler)

            'scheduling node section>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
            crawler = xmldoc.CreateElement("Scheduling")

            'add mode
            attrib = xmldoc.CreateAttribute("Mode")
            attrib.InnerXml = CStr(.Scheduling.Mode)
            crawler.Attributes.Append(attrib)

            'add auto restart
            attrib = xmldoc.CreateAttribute("AutoRestart")
            attrib.InnerXml = CStr(.Scheduling.AutoRestart)
            crawler.Attributes.Append(attrib)

            'add sunday schedule
            xnode = xmldoc.CreateElement("Sunday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Sunday.StartTime
            Dim attrib2 As XmlAttribute = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Sunday.StopTime
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            ' InnerXml sets only the day's text, so the Start and Stop attributes appended just
            ' before it stay.
            xnode.InnerXml = CStr(.Scheduling.Sunday.Enabled)
            crawler.AppendChild(xnode)

            'add monday schedule
            xnode = xmldoc.CreateElement("Monday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Monday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Monday.StopTime
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            xnode.InnerXml = CStr(.Scheduling.Monday.Enabled)
            crawler.AppendChild(xnode)

            'add tuesday schedule
            xnode = xmldoc.CreateElement("Tuesday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Tuesday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Tuesday.StopTime
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            xnode.InnerXml = CStr(.Scheduling.Tuesday.Enabled)
            crawler.AppendChild(xnode)

            'add wednesday schedule
            xnode = xmldoc.CreateElement("Wednesday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Wednesday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Wednesday.StopTime

            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            xnode.InnerXml = CStr(.Scheduling.Wednesday.Enabled)
            crawler.AppendChild(xnode)

            'add thursday schedule
            xnode = xmldoc.CreateElement("Thursday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Thursday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Thursday.StopTime
            ' The text is set before the attributes, unlike for the other days; the saved element
            ' is the same either way.
            xnode.InnerXml = CStr(.Scheduling.Thursday.Enabled)
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            crawler.AppendChild(xnode)

            'add friday schedule
            xnode = xmldoc.CreateElement("Friday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Friday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Friday.StopTime
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            xnode.InnerXml = CStr(.Scheduling.Friday.Enabled)
            crawler.AppendChild(xnode)

            'add saturday schedule
            xnode = xmldoc.CreateElement("Saturday")
            attrib = xmldoc.CreateAttribute("Start")
            attrib.InnerXml = .Scheduling.Saturday.StartTime
            attrib2 = xmldoc.CreateAttribute("Stop")
            attrib2.InnerXml = .Scheduling.Saturday.StopTime
            xnode.Attributes.Append(attrib)
            xnode.Attributes.Append(attrib2)
            xnode.InnerXml = CStr(.Scheduling.Saturday.Enabled)
            crawler.AppendChild(xnode)

            sess.AppendChild(crawler)

        End With
        parent.ReplaceChild(sess, sess)
        ' Because sess was changed in place inside xmldoc, saving the document writes the rebuilt
        ' session to the file.
        xmldoc.Save(Application.StartupPath & "\Data\Sessions.xml")
    End Function
    ''' <summary>
    ''' Reads the first Session whose Name matches and builds a new CrawlerSession from it,
    ''' reversing the layout written by AddSession and EditSession. Enum and numeric attributes are
    ''' parsed back with CType, CShort, CLng and CBool, so text that does not parse throws. If no
    ''' session matches, sess is Nothing and the first read throws NullReferenceException; a missing
    ''' child element or attribute throws in the same way.
    ''' </summary>
    Public Function GetSession(ByVal SessionName As String) As CrawlerSession
        Dim xmlDoc As New XmlDocument
        Dim xnode As XmlElement
        Dim xnodelist As XmlNodeList
        Dim parent As XmlElement
        Dim sess As XmlNode
        xmlDoc.Load(Application.StartupPath & "\Data\Sessions.xml")

        parent = xmlDoc.DocumentElement
        sess = parent.SelectSingleNode("//Sessions/Session[@Name = " & Tools.XPathLiteral(SessionName) & "]")

        Dim s_Session As New CrawlerSession

        With s_Session
            'grab general crawler info
            .Name = sess.Attributes("Name").InnerText
            ' The attribute text is the enum's numeric value, such as "2", which CType converts
            ' back into enum_CrawlerMode.
            .CrawlerMode = CType(sess("Crawler").Attributes("Mode").InnerXml, CrawlerSession.enum_CrawlerMode)
            ' A session saved only by AddSession reads back "0" here.
            .LastIPAddress = sess("Crawler").Attributes("LastIP").InnerXml
            .StartIP = sess("Crawler").Attributes("StartIP").InnerXml
            .EndIP = sess("Crawler").Attributes("EndIP").InnerXml
            ' Workers must parse as a Short and DownloadSizeLimit as a Long; the values written by
            ' CStr round-trip.
            .Workers = CShort(sess("Crawler").Attributes("Workers").InnerXml)
            .FreewillMode = CType(sess("Crawler").Attributes("SubMode").InnerXml, CrawlerSession.enum_FreewillMode)
            .HomePageOnly = CBool(sess("Crawler").Attributes("HomePageOnly").InnerXml)
            .DownloadSizeLimit = CLng(sess("Crawler").Attributes("DownloadSizeLimit").InnerXml)

            'grab crawler Sites
            xnodelist = (sess("Crawler").SelectNodes("Site"))
            ' Sites come back in document order, with the trailing slash that was added when they
            ' were saved.
            For Each xnode In xnodelist
                .SiteList.Add(xnode.InnerText)
            Next xnode

            'grab dataservice info
            .DataService.DataServiceProvider = CType(sess("DataService").Attributes("Type").InnerXml, Database_Settings.enum_DataBaseType)
            .DataService.ServerName = sess("DataService")("Server").InnerText
            .DataService.SQLAuthenticationMode = CType(sess("DataService")("Server").Attributes("AuthenticationMode").InnerXml, Database_Settings.enum_SQLAuthenticationMode)
            .DataService.DataBaseName = sess("DataService")("Database").InnerText
            .DataService.BaseTableName = sess("DataService")("BaseTable").InnerText
            .DataService.UserName = sess("DataService")("UserName").InnerText
            .DataService.Password = sess("DataService")("Password").InnerText
            .DataService.StorageFolder = sess("DataService")("StorageFolder").InnerText
            ' DataCollectionMode is read from Session itself, matching where both writers place
            ' it.
            .DataService.DataCollectionMode = CType(sess("DataCollectionMode").InnerXml, Database_Settings.enum_DataCollectionMode)

            'grab filtering info the keywords
            xnodelist = sess("Filtering").SelectNodes("KeyMust")
            For Each xnode In xnodelist
                .KeywordMust.Add(xnode.InnerText)
            Next xnode

            xnodelist = sess("Filtering").SelectNodes("KeyNot")
            For Each xnode In xnodelist
                .KeywordNot.Add(xnode.InnerText)
            Next xnode
            .RemoveScripts = CBool(sess("Filtering")("RemoveScripts").InnerXml)
            .RemoveHtmlTags = CBool(sess("Filtering")("RemoveHTMLTAGS").InnerXml)

            'grab scheduling info
            .Scheduling.Mode = CType(sess("Scheduling").Attributes("Mode").InnerXml, c_Scheduling.SchedulingMode)
            .Scheduling.AutoRestart = CBool(sess("Scheduling").Attributes("AutoRestart").InnerXml)

            .Scheduling.Sunday.StartTime = sess("Scheduling")("Sunday").Attributes("Start").InnerXml
            .Scheduling.Sunday.StopTime = sess("Scheduling")("Sunday").Attributes("Stop").InnerXml
            ' CBool reads the day element's text, "True" or "False", and that text does not
            ' include the attributes.
            .Scheduling.Sunday.Enabled = CBool(sess("Scheduling")("Sunday").InnerXml)

            .Scheduling.Monday.StartTime = sess("Scheduling")("Monday").Attributes("Start").InnerXml
            .Scheduling.Monday.StopTime = sess("Scheduling")("Monday").Attributes("Stop").InnerXml
            .Scheduling.Monday.Enabled = CBool(sess("Scheduling")("Monday").InnerXml)

            .Scheduling.Tuesday.StartTime = sess("Scheduling")("Tuesday").Attributes("Start").InnerXml
            .Scheduling.Tuesday.StopTime = sess("Scheduling")("Tuesday").Attributes("Stop").InnerXml
            .Scheduling.Tuesday.Enabled = CBool(sess("Scheduling")("Tuesday").InnerXml)

            .Scheduling.Wednesday.StartTime = sess("Scheduling")("Wednesday").Attributes("Start").InnerXml
            .Scheduling.Wednesday.StopTime = sess("Scheduling")("Wednesday").Attributes("Stop").InnerXml
            .Scheduling.Wednesday.Enabled = CBool(sess("Scheduling")("Wednesday").InnerXml)

            .Scheduling.Thursday.StartTime = sess("Scheduling")("Thursday").Attributes("Start").InnerXml
            .Scheduling.Thursday.StopTime = sess("Scheduling")("Thursday").Attributes("Stop").InnerXml
            .Scheduling.Thursday.Enabled = CBool(sess("Scheduling")("Thursday").InnerXml)

            .Scheduling.Friday.StartTime = sess("Scheduling")("Friday").Attributes("Start").InnerXml
            .Scheduling.Friday.StopTime = sess("Scheduling")("Friday").Attributes("Stop").InnerXml
            .Scheduling.Friday.Enabled = CBool(sess("Scheduling")("Friday").InnerXml)

            .Scheduling.Saturday.StartTime = sess("Scheduling")("Saturday").Attributes("Start").InnerXml
            .Scheduling.Saturday.StopTime = sess("Scheduling")("Saturday").Attributes("Stop").InnerXml
            .Scheduling.Saturday.Enabled = CBool(sess("Scheduling")("Saturday").InnerXml)
        End With

        sess = Nothing
        xmlDoc = Nothing
        Return s_Session
    End Function
    ''' <summary>
    ''' Returns whether a Session with this name is in the file.
    ''' </summary>
    Public Function SessionExists(ByVal SessionName As String) As Boolean
        Dim xmlDoc As New XmlDocument
        Dim parent As XmlElement
        Dim sess As XmlElement
        xmlDoc.Load(Application.StartupPath & "\Data\Sessions.xml")

        parent = xmlDoc.DocumentElement
        Console.WriteLine(Tools.XmlEncode(SessionName))
        ' Only presence is tested, so if several sessions share the name the result is still True.
        sess = CType(parent.SelectSingleNode("//Sessions/Session[@Name = " & Tools.XPathLiteral(SessionName) & "]"), XmlElement)

        ' IsNothing is True when no element matched, which gives False. This method never writes
        ' the file.
        If IsNothing(sess) = True Then
            SessionExists = False
            Return SessionExists
        End If
        SessionExists = True
        Return SessionExists
    End Function
    ''' <summary>
    ''' Returns a new 1-based Collection of every Session's Name in document order, which is the
    ''' order AutoSession walks them. No keys are used, so duplicate names each appear. A root with
    ''' no sessions gives an empty collection, and a Session without a Name attribute throws.
    ''' </summary>
    Public Function GetSessionList() As Collection
        Dim xmlDoc As New XmlDocument
        Dim xNodeList As XmlNodeList
        Dim xNode As XmlNode
        Dim Sessions As New Collection

        xmlDoc.Load(Application.StartupPath & "\Data\Sessions.xml")

        Dim parent As XmlElement = xmlDoc.DocumentElement
        xNodeList = (parent.SelectNodes("//Sessions/Session"))
        For Each xNode In xNodeList
            ' InnerText gives the unescaped name, the same text GetSession and the lookups compare
            ' against.
            Sessions.Add(xNode.Attributes("Name").InnerText)
        Next xNode
        xNode = Nothing
        xNodeList = Nothing
        xmlDoc = Nothing
        Return Sessions
    End Function
    ''' <summary>
    ''' Deletes the first Session with the given name and saves. When no session matches it returns
    ''' False without writing the file.
    ''' </summary>
    Public Function RemoveSession(ByVal SessionName As String) As Boolean
        Dim xmlDoc As New XmlDocument
        Dim parent As XmlElement
        Dim sess As XmlElement
        xmlDoc.Load(Application.StartupPath & "\Data\Sessions.xml")

        parent = xmlDoc.DocumentElement
        sess = CType(parent.SelectSingleNode("//Sessions/Session[@Name = " & Tools.XPathLiteral(SessionName) & "]"), XmlElement)

        If IsNothing(sess) = True Then
            RemoveSession = False
            Exit Function
        End If

        ' RemoveChild needs sess to be a direct child of the root, which is where AddSession puts
        ' every session; a match nested deeper would make it throw.
        parent.RemoveChild(sess)
        xmlDoc.Save(Application.StartupPath & "\Data\Sessions.xml")

        RemoveSession = True
    End Function
    ''' <summary>
    ''' Walks every saved session in WeeklySchedule mode whose entry for today is enabled. It starts
    ''' a session not yet running when the current time is inside today's window, and it ends a
    ''' running one once today's stop time has passed. Each session is reloaded from the file
    ''' through GetSession. Sessions in other modes, or with today disabled, are neither started nor
    ''' ended here. Only the time of day of Start and Stop is used, compared in seconds since
    ''' midnight.
    ''' </summary>
    Public Function AutoSession()

        Dim sessions As Collection = GetSessionList()
        Dim StartTime, endTime As Date
        Dim Capable As Boolean
        ' An exception from one session, such as bad time text, is logged and the loop goes on with
        ' the next session.
            For Each Value As String In sessions
            Try
                ' Reset for each session, so a day enabled for one session does not carry over to
                ' the next. StartTime and endTime are only read when it is True.
                Capable = False
                Dim S_sess As CrawlerSession = GetSession(Value)
                With S_sess
                    If .Scheduling.Mode = c_Scheduling.SchedulingMode.WeeklySchedule Then
                        ' DateTime.Today.DayOfWeek picks the day from the local clock.
                        Select Case DateTime.Today.DayOfWeek
                            Case DayOfWeek.Monday
                                If .Scheduling.Monday.Enabled = True Then
                                    Capable = True
                                    ' CDate parses with the current culture. Empty or unparseable
                                    ' text throws, which lands in the Catch below.
                                    StartTime = CDate(.Scheduling.Monday.StartTime)
                                    endTime = CDate(.Scheduling.Monday.StopTime)
                                End If
                            Case DayOfWeek.Tuesday
                                If .Scheduling.Tuesday.Enabled = True Then
                                    Capable = True
                                    StartTime = CDate(.Scheduling.Tuesday.StartTime)
                                    endTime = CDate(.Scheduling.Tuesday.StopTime)
                                End If
                            Case DayOfWeek.Wednesday
                                If .Scheduling.Wednesday.Enabled = True Then
                                    Capable = True
                                    StartTime = CDate(.Scheduling.Wednesday.StartTime)
                                    endTime = CDate(.Scheduling.Wednesday.StopTime)
                                End If
                            Case DayOfWeek.Thursday
                                If .Scheduling.Thursday.Enabled = True Then
                                    Capable = True
                                    StartTime = CDate(.Scheduling.Thursday.StartTime)
                                    endTime = CDate(.Scheduling.Thursday.StopTime)
                                End If
                            Case DayOfWeek.Friday
                                If .Scheduling.Friday.Enabled = True Then
                                    Capable = True
                                    StartTime = CDate(.Scheduling.Friday.StartTime)
                                    endTime = CDate(.Scheduling.Friday.StopTime)
                                End If
                            Case DayOfWeek.Saturday
                                If .Scheduling.Saturday.Enabled = True Then
                                    Capable = True
                                    StartTime = CDate(.Scheduling.Saturday.StartTime)
                                    endTime = CDate(.Scheduling.Saturday.StopTime)
                                End If
                            Case DayOfWeek.Sunday
                                If .Scheduling.Sunday.Enabled = True Then
                                    Capable = True
                                    StartTime = CDate(.Scheduling.Sunday.StartTime)
                                    endTime = CDate(.Scheduling.Sunday.StopTime)
                                End If
                        End Select
                        If Capable = True Then
                            ' SessionInstanceCount is looked up by session name, and a name
                            ' already in it is not started again.
                            If PublicDeclares.SessionInstanceCount.Contains(Value) = False Then
                                ' Both bounds are strict. With Start "09:00" (32400 s) and Stop
                                ' "17:00" (61200 s), a check at 12:00 (43200 s) starts the
                                ' crawler, but one at exactly 09:00:00 does not. A window whose
                                ' stop is earlier than its start, such as 22:00 to 02:00, never
                                ' passes this test.
                                If (StartTime.TimeOfDay.TotalSeconds < Now.TimeOfDay.TotalSeconds) And (Now.TimeOfDay.TotalSeconds < endTime.TimeOfDay.TotalSeconds) Then
                                    ' The session's saved Workers count is passed on to
                                    ' StartCrawler.
                                    PublicDeclares.Form_Display.StartCrawler(Value, .Workers)
                                End If
                            End If
                        End If
                        ' This runs for every running session in weekly mode whose day today is
                        ' enabled, so endTime is today's. For example, with Stop "17:00", at
                        ' 17:00:01 the check is 61200 < 61201, so the session is ended.
                        If Capable = True AndAlso PublicDeclares.SessionInstanceCount.Contains(Value) = True Then
                            If endTime.TimeOfDay.TotalSeconds < Now.TimeOfDay.TotalSeconds Then
                                PublicDeclares.GStats.EndSession(Value)
                            End If
                        End If
                    End If
                End With
            Catch ex As Exception
                ' The exception may also come from GetSession, for example from a session whose
                ' saved fields fail to parse.
                ELog.AddError(ex, "None Provided")
            End Try
            Next Value
    End Function

End Class
