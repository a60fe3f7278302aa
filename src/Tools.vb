' Collects helper routines for a desktop program: splitting a dotted IP string, reverse DNS
' lookups that print to the console, guessing a file category from extension substrings, pulling a
' page title, and keeping XML files under the application's Data folder. DBINFO.XML holds
' DATABASEINFO entries that GETDataSources and CheckDataSourceName read and CreateDataSource
' appends to. SiteTemplate.xml holds named SiteList groups of Site entries, and each routine
' loads, changes and saves the whole file itself, so no state is held between calls. Option
' Compare Text makes the InStr searches and string comparisons below case-insensitive.
Option Compare Text

Imports System.Xml

Module Tools
    ''' <summary>
    ''' Categories returned by CheckEXT; WebPage is 0 and is the result when no listed extension is
    ''' found.
    ''' </summary>
    Enum FileType
        WebPage = 0
        Other
        Image
        Audio
        Video
    End Enum

    Function SplitIP(ByVal ipstr As String, ByRef RetIPStr As String()) As Boolean
        Dim subfirst As Short, subsecond As Short

        ' Four slots, indexes 0 to 3, discarding whatever array the caller passed in.
        ReDim RetIPStr(3)

        Try
            subfirst = InStr(1, ipstr, ".")
            If subfirst <> 0 Then
                RetIPStr(0) = Mid(ipstr, 1, subfirst - 1)
            End If
            If subfirst <> 0 Then
                subsecond = InStr(subfirst + 1, ipstr, ".")
                If subfirst <> 0 And subsecond <> 0 Then
                    RetIPStr(1) = Mid(ipstr, subfirst + 1, (subsecond - 1) - subfirst)
                End If
            End If
            ' Carries the second dot forward as the start for the third search; if no second dot
            ' was found this is 0 and the remaining slots stay empty.
            subfirst = subsecond
            If subfirst <> 0 Then
                subsecond = InStr(subfirst + 1, ipstr, ".")
                If subsecond <> 0 Then
                    RetIPStr(2) = Mid(ipstr, subfirst + 1, (subsecond - 1) - subfirst)
                End If
            End If
            If subsecond <> 0 Then
                ' The length is the count of characters after the third dot, so the tail runs to
                ' the end of the string.
                RetIPStr(3) = Mid(ipstr, subsecond + 1, Len(ipstr) - subsecond)
            End If
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Parses the text as an IP address, does a reverse lookup, and writes the host name, aliases
    ''' and address list to the console. Each failure is reported on the console instead of being
    ''' thrown.
    ''' </summary>
    Sub DisplayHostAddress(ByVal IpAddressString As String)
        Try
            Dim hostAddress As Net.IPAddress = Net.IPAddress.Parse(IpAddressString)
            Dim hostEntry As Net.IPHostEntry = Net.Dns.GetHostByAddress(hostAddress)
            Dim ipAddresses() As Net.IPAddress = hostEntry.AddressList
            Dim aliases() As String = hostEntry.Aliases

            Console.WriteLine(("Host name : " + hostEntry.HostName))

            Dim index As Integer
            Console.WriteLine(ControlChars.Cr + "Aliases :")
            ' The host name is printed again as the first line under the Aliases heading.
            Console.WriteLine((hostEntry.HostName))
            For index = 0 To aliases.Length - 1
                Console.WriteLine("Alias" + aliases(index))
            Next index

            Console.WriteLine(ControlChars.Cr + "IP address list : ")
            For index = 0 To ipAddresses.Length - 1
                Console.WriteLine(ipAddresses(index))
            Next index

        Catch exp As Net.Sockets.SocketException
            Console.WriteLine("SocketException caught!!!")
            Console.WriteLine(("Source : " + exp.Source))
            Console.WriteLine(("Message : " + exp.Message))
        Catch exp As FormatException
            Console.WriteLine("FormatException caught!!!")
            Console.WriteLine(("Source : " + exp.Source))
            Console.WriteLine(("Message : " + exp.Message))
        Catch exp As ArgumentNullException
            Console.WriteLine("ArgumentNullException caught!!!")
            Console.WriteLine(("Source : " + exp.Source))
            Console.WriteLine(("Message : " + exp.Message))
        Catch exp As Exception
            ' Block of code to handle Exceptions.
            Console.WriteLine("Exception caught!!!")
            Console.WriteLine(("Source : " + exp.Source))
            Console.WriteLine(("Message : " + exp.Message))
        End Try
    End Sub

    ''' <summary>
    ''' GetHostEntry accepts either an address or a host name. The name is echoed one character per
    ''' line, followed by the aliases. Any failure returns an empty string rather than throwing.
    ''' </summary>
    Function IPToHostName(ByVal IPAddress As String) As String
        Dim myIP As System.Net.IPHostEntry

        Try
            myIP = System.Net.Dns.GetHostEntry(IPAddress)
            'Print the host name and the alias name
            Console.WriteLine("Host Names:")
            For Each hostChar As Char In myIP.HostName

                Console.WriteLine(hostChar)

            Next
            Console.WriteLine("Aliases:")
            For Each h As String In myIP.Aliases

                Console.WriteLine(h)

            Next
            Return myIP.HostName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Each extension is tested as a substring anywhere in the lower-cased name, not only at the
    ''' end. Every test runs, and a later match overwrites an earlier one, so the last matching
    ''' group decides the result. For example, "icon.ico" is first set to Image and then to Other.
    ''' The parameter is untyped, so LCase converts whatever value is passed.
    ''' </summary>
    Function CheckEXT(ByVal m_FileName) As FileType
        CheckEXT = FileType.WebPage
        If InStr(1, LCase(m_FileName), ".gif") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".jpg") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".jpeg") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".tif") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".tiff") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".bmp") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".png") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".pcx") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".raw") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".psd") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".tga") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".dib") > 0 Then
            CheckEXT = FileType.Image
        End If

        If InStr(1, LCase(m_FileName), ".ico") > 0 Then
            CheckEXT = FileType.Image
        End If

        'Scan for Audio Files
        If InStr(1, LCase(m_FileName), ".wav") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".mp3") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".mdi") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".rmi") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".midi") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".aif") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".aifc") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".aiff") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".au") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".cda") > 0 Then
            CheckEXT = FileType.Audio
        End If

        ' ".ra" also matches inside ".raw", so that case is excluded. "photo.raw" stays Image from
        ' the earlier test, while "clip.ra" becomes Audio.
        If InStr(1, LCase(m_FileName), ".ra") > 0 And InStr(1, LCase(m_FileName), ".raw") = 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".wma") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".mp2") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".wax") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".mpa") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".m3u") > 0 Then
            CheckEXT = FileType.Audio
        End If

        If InStr(1, LCase(m_FileName), ".snd") > 0 Then
            CheckEXT = FileType.Audio
        End If

        'Scan for Video Files
        If InStr(1, LCase(m_FileName), ".mpg") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".avi") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".wmv") > 0 Then
            CheckEXT = FileType.Video
        End If

        ' ".wm" would otherwise match ".wma" files and reclassify them as Video; ".wmv" names
        ' still pass this test and remain Video.
        If InStr(1, LCase(m_FileName), ".wm") > 0 And InStr(1, LCase(m_FileName), ".wma") = 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".mov") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".qt") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".ram") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".rm") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".ivf") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".m1v") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".wvx") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".mp4") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".asf") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".asx") > 0 Then
            CheckEXT = FileType.Video
        End If

        If InStr(1, LCase(m_FileName), ".swf") > 0 Then
            CheckEXT = FileType.Video
        End If

        'Scan for Other Files
        If InStr(1, LCase(m_FileName), ".zip") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".css") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".mdb") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".ico") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".pdf") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".xls") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".bat") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".vbs") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".exe") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".bat") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".dll") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".js") > 0 Then
            CheckEXT = FileType.Other
        End If

        If InStr(1, LCase(m_FileName), ".scr") > 0 Then
            CheckEXT = FileType.Other
        End If

        ' Not an extension: a link containing "javascript" anywhere is classed as Other.
        If InStr(1, LCase(m_FileName), "javascript") > 0 Then
            CheckEXT = FileType.Other
        End If
    End Function

    'Get Title from WebPage Text
    Function GetTitle(ByVal wPageText As String)
        ' Returns "N/A" when there is no title or it is empty; the result type is Object because
        ' none is declared.
        Dim strTitle As String
        Dim lTitleStart As Long
        Dim lTitleEnd As Long

        Try
            ' UCase makes the tag search case-insensitive, and the positions still index the
            ' original text.
            lTitleStart = InStr(1, UCase(wPageText), "<TITLE>")
            lTitleEnd = InStr(1, UCase(wPageText), "</TITLE>")

            If lTitleStart <> 0 And lTitleEnd <> 0 Then
                ' 7 is the length of "<TITLE>". For "<title>Hi</title>", the start is 1 and the
                ' end is 10, so Mid(s, 8, 2) = "Hi". When "</TITLE>" comes before "<TITLE>", the
                ' length is negative, Mid throws, and the Catch returns "N/A".
                strTitle = Mid$(wPageText, lTitleStart + 7, lTitleEnd - lTitleStart - 7)
            End If


            ' strTitle stays Nothing when a tag is missing; VB treats Nothing as equal to "", so
            ' that case also gives "N/A".
            If strTitle <> "" Then
                Return strTitle
            Else
                Return "N/A"
            End If
        Catch

            Return "N/A"
        End Try
    End Function

    ''' <summary>
    ''' Adds the NAME attribute of each DATABASEINFO element found under an INFO element to the list
    ''' box, without clearing it first. An element lacking NAME throws, which shows the message box
    ''' but keeps the names already added. No return value is set, so the function returns Nothing.
    ''' </summary>
    Public Function GETDataSources(ByRef dslist As ListBox)
        Dim m_X As New XmlDocument
        Dim r As XmlElement
        Dim nodeList As XmlNodeList
        Dim theNode As XmlNode
        Try
            m_X.Load(Application.StartupPath + "\Data\DBINFO.XML")
            r = m_X.DocumentElement
            nodeList = r.SelectNodes("//INFO/DATABASEINFO")

            ' SelectNodes returns an empty list rather than Nothing when nothing matches, and the
            ' loop then adds nothing.
            If IsNothing(nodeList) = True Then Exit Try

            For Each theNode In nodeList
                dslist.Items.Add(theNode.Attributes("NAME").InnerXml)
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error Accessing Database Info.")
        Finally
            m_X = Nothing
            r = Nothing
            theNode = Nothing
        End Try
    End Function

    Public Function CheckDataSourceName(ByVal Name As String) As Boolean
        Dim m_X As New XmlDocument
        Dim r As XmlElement
        Dim node As XmlNode
        Try
            m_X.Load(Application.StartupPath + "\Data\DBINFO.XML")
            r = m_X.DocumentElement
            ' Name goes between apostrophes as given, so it must not contain an apostrophe. Any
            ' load or XPath error shows the message box, and the function then returns the Boolean
            ' default, False.
            node = r.SelectSingleNode("//INFO/DATABASEINFO[@NAME = '" & Name & "']")

            If IsNothing(node) = False Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error Checking Database Info Name.")
        Finally
            m_X = Nothing
            r = Nothing
            node = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Appends &lt;DATABASEINFO NAME="..."&gt;&lt;SERVERADDRESS/&gt;&lt;/DATABASEINFO&gt; to the
    ''' root and saves the file. No duplicate check is done here; CheckDataSourceName provides that
    ''' lookup. It returns True on success; on any error it shows a message box and returns Nothing.
    ''' </summary>
    Public Function CreateDataSource(ByVal Name As String)
        Dim m_X As New XmlDocument
        Dim n As XmlNode
        Dim mX As XmlAttribute
        Try
            m_X.Load(Application.StartupPath + "\Data\DBINFO.XML")

            n = m_X.CreateElement("DATABASEINFO")
            mX = m_X.CreateAttribute("NAME")
            ' InnerXml parses Name as markup, so a bare & or < throws unless the text has been
            ' through XmlEncode; entity references are stored as their characters.
            mX.InnerXml = Name
            n.Attributes.Append(mX)

            Dim node As XmlNode = m_X.CreateElement("SERVERADDRESS")
            n.AppendChild(node)
            m_X.DocumentElement.AppendChild(n)
            m_X.Save(Application.StartupPath + "\Data\DBINFO.XML")

            ' n was just created, so this is always True once Save has succeeded.
            If IsNothing(n) = False Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error Checking Database Info Name.")
        Finally
            m_X = Nothing
            n = Nothing
        End Try
    End Function

    Public Function XmlEncode(ByVal MyStr As String) As String
        ' & is replaced first so that the ampersands of the entities added below are not escaped
        ' again: "a<b&c" becomes "a&lt;b&amp;c".
        MyStr = MyStr.Replace("&", "&amp;")
        MyStr = MyStr.Replace("'", "&apos;")
        MyStr = MyStr.Replace("""", "&quot;")
        MyStr = MyStr.Replace(">", "&gt;")
        MyStr = MyStr.Replace("<", "&lt;")
        Return MyStr
    End Function

    Public Function XmlDecode(ByVal MyStr As String) As String
        MyStr = MyStr.Replace("&apos;", "'")
        MyStr = MyStr.Replace("&quot;", """")
        MyStr = MyStr.Replace("&gt;", ">")
        MyStr = MyStr.Replace("&lt;", "<")
        ' &amp; is decoded last so that "&amp;lt;" gives the literal text "&lt;" rather than "<".
        MyStr = MyStr.Replace("&amp;", "&")
        Return MyStr
    End Function

    ''' <summary>
    ''' Returns the text as an XPath string literal: in apostrophes, in quotes when it holds an
    ''' apostrophe, or joined with concat() when it holds both.
    ''' </summary>
    Public Function XPathLiteral(ByVal MyStr As String) As String
        ' "it's" has no quote, so it becomes "it's" in quotes. An empty string gives ''. For
        ' a'b"c, the concat branch gives concat('a', "'", 'b"c').
        If InStr(MyStr, "'") = 0 Then Return "'" & MyStr & "'"
        If InStr(MyStr, """") = 0 Then Return """" & MyStr & """"
        Return "concat('" & MyStr.Replace("'", "', ""'"", '") & "')"
    End Function

    ''' <summary>
    ''' Replaces the global GBanlist collection with the inner text of each child of banlist.xml's
    ''' root, in document order. There is no Try, so a missing or malformed file throws to the
    ''' caller and leaves GBanlist as it was.
    ''' </summary>
    Public Function LoadBanList()
        Dim msXML As XmlDocument = New Xml.XmlDocument
        msXML.Load(Application.StartupPath + "\Data\banlist.xml")
        Dim m_Root As XmlElement = msXML.DocumentElement
        GBanlist = Nothing
        GBanlist = New Collection
        For Each m_Node As XmlNode In m_Root
            ' Lets the UI process pending messages while a long list loads.
            Application.DoEvents()
            GBanlist.Add(m_Node.InnerText)
        Next

        msXML = Nothing
        m_Root = Nothing
    End Function

    'SiteTemplates
    Public Function AddSiteList(ByVal Name As String, ByVal sitelist As ListBox)
        Dim m_X As New XmlDocument
        m_X.Load(Application.StartupPath + "\Data\SiteTemplate.xml")
        Dim m_Root As XmlElement = m_X.DocumentElement

        Dim Slist As XmlNode
        Slist = m_X.CreateElement("SiteList")
        Dim SlistAttribute As XmlAttribute
        SlistAttribute = m_X.CreateAttribute("Name")
        SlistAttribute.InnerXml = Name
        Slist.Attributes.Append(SlistAttribute)

        Dim i As Short

        For i = 0 To sitelist.Items.Count - 1
            Dim site As XmlNode = m_X.CreateElement("Site")
            ' Each item is read by selecting it, so the list box ends with its last item selected
            ' and raises its selection events along the way.
            sitelist.SelectedIndex = i
            ' The item text is parsed as markup, so it must be well-formed XML content.
            site.InnerXml = sitelist.SelectedItem
            Slist.AppendChild(site)
        Next

        m_Root.AppendChild(Slist)

        m_X.Save(Application.StartupPath + "\Data\SiteTemplate.xml")

        m_X = Nothing
        m_Root = Nothing
    End Function

    Public Function CheckSiteListName(ByVal Name As String) As Boolean
        Dim m_X As New XmlDocument
        m_X.Load(Application.StartupPath + "\Data\SiteTemplate.xml")
        ' Returns True when at least one SiteList has this Name; the name is placed between
        ' apostrophes as is.
        Dim node As XmlElement = m_X.SelectSingleNode("//SiteTemplates/SiteList[@Name = '" & Name & "']")
        If IsNothing(node) = True Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Rewrites the SiteList named oldName in place: renames it to NewName and rebuilds its Site
    ''' children from the list box. There is no Try, so an unknown oldName gives Nothing here and
    ''' the first member access throws.
    ''' </summary>
    Public Function ModifySiteList(ByVal oldName As String, ByVal NewName As String, ByVal SiteList As ListBox)
        Dim m_X As New XmlDocument
        m_X.Load(Application.StartupPath + "\Data\SiteTemplate.xml")
        Dim m_Root As XmlElement = m_X.DocumentElement

        Dim node As XmlNode = m_Root.SelectSingleNode("//SiteTemplates/SiteList[@Name = '" & oldName & "']")

        ' RemoveAll clears both the children and the attributes, so the Name attribute has to be
        ' created again below.
        node.RemoveAll()

        Dim attr As XmlAttribute = m_X.CreateAttribute("Name")
        attr.InnerXml = NewName
        node.Attributes.Remove(attr)
        node.Attributes.Append(attr)

        Dim i As Short
        ' As in AddSiteList, reading each item changes the list box selection.
        For i = 0 To SiteList.Items.Count - 1
            Dim n As XmlNode = m_X.CreateElement("Site")
            SiteList.SelectedIndex = i
            n.InnerXml = SiteList.SelectedItem
            node.AppendChild(n)
        Next

        m_Root.ReplaceChild(node, node)

        m_X.Save(Application.StartupPath + "\Data\SiteTemplate.xml")

        m_X = Nothing
        m_Root = Nothing
    End Function

    ''' <summary>
    ''' Clears the list box and then lists every SiteList name in file order; a SiteList without a
    ''' Name attribute throws.
    ''' </summary>
    Public Function PopulateSiteList(ByVal Sitelist As ListBox)
        Dim m_X As New XmlDocument
        m_X.Load(Application.StartupPath + "\Data\SiteTemplate.xml")
        Dim m_Root As XmlElement = m_X.DocumentElement
        Dim m_nodeList As XmlNodeList = m_Root.SelectNodes("//SiteTemplates/SiteList")
        Sitelist.Items.Clear()

        For Each theNode As XmlNode In m_nodeList
            Sitelist.Items.Add(theNode.Attributes("Name").InnerXml)
        Next
        m_X = Nothing
        m_Root = Nothing
        m_nodeList = Nothing
    End Function

    ''' <summary>
    ''' Adds the Site entries of the named SiteList without clearing the list box first, skipping
    ''' texts already present so that repeated calls merge rather than duplicate. An unknown name
    ''' throws at the loop.
    ''' </summary>
    Public Function PopulateSiteListInfo(ByVal SiteName As String, ByRef SiteList As ListBox)
        Dim m_X As New XmlDocument
        m_X.Load(Application.StartupPath + "\Data\SiteTemplate.xml")
        Dim m_Root As XmlElement = m_X.DocumentElement
        Dim m_node As XmlNode = m_Root.SelectSingleNode("//SiteTemplates/SiteList[@Name = '" & SiteName & "']")

        For Each theNode As XmlNode In m_node.ChildNodes
            If Not SiteList.Items.Contains(theNode.InnerXml) Then
                SiteList.Items.Add(theNode.InnerXml)
            End If
        Next
        m_X = Nothing
        m_Root = Nothing
    End Function

    ''' <summary>
    ''' Removes the first SiteList with this name when one exists, and saves the file in either
    ''' case. RemoveChild needs the match to be a direct child of the document element, which holds
    ''' when SiteTemplates is the root.
    ''' </summary>
    Public Function RemoveSiteList(ByVal SiteName As String)
        Dim m_X As New XmlDocument
        m_X.Load(Application.StartupPath + "\Data\SiteTemplate.xml")
        Dim m_Node As XmlElement = m_X.SelectSingleNode("//SiteTemplates/SiteList[@Name = '" & SiteName & "']")
        If IsNothing(m_Node) = True Then
        Else
            m_X.DocumentElement.RemoveChild(m_Node)
        End If

        m_X.Save(Application.StartupPath + "\Data\SiteTemplate.xml")
        m_X = Nothing
    End Function
End Module
