' Keeps a crawler's work list on disk as XML files under
' Application.StartupPath\Queues\<WorkingDirectory>. MasterQueue.Xml holds one Host element per
' site; its text is the host name with the dots removed, and its Status attribute decides whether
' the host can be selected. Each site has its own <name>.xml of Link elements, each with Status
' and URL attributes. Add sorts incoming URLs into those site files and registers a new host the
' first time one appears, while GetURL takes the next unprocessed link from a randomly chosen host
' and closes hosts that have none left. When no host is left, IP discovery mode generates
' sequential addresses instead, and RepairQueue truncates a damaged file so it parses again.
' Option Compare Text makes every = and InStr comparison of strings in this file case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Xml

Public Class QueueService

    ''' <summary>
    ''' Tells RepairQueue which root and entry tags to check: Hosts and Host for the master file,
    ''' Addresses and Link for a site file.
    ''' </summary>
    Public Enum QueueType
        Master
        Site
    End Enum

    ''' <summary>
    ''' Host states that MarkQueue writes into the master file's Status attribute as the enum's
    ''' number, so Open is stored as "0", Closed as "1" and Banned as "2".
    ''' </summary>
    Private Enum QueueMark
        Open
        Closed
        Banned
    End Enum

    Dim MasterQueue As New XmlDocument
    Dim ReadQueue As New XmlDocument
    Dim WriteQueue As New XmlDocument

    Dim ReadElements As XmlElement
    Dim WriteElements As XmlElement
    Dim MasterElements As XmlElement

    ''' <summary>
    ''' Supplies StartIP and EndIP to GetIPAddress, so it must be set before IP discovery runs.
    ''' </summary>
    Public CurSession As CrawlerSession

    Dim PreviousReadQueue As String

    Dim ELOG As New ErrorLOG

    ''' <summary>
    ''' Read by GetURL only when no New host remains: Freewill mode with IpDiscovery makes it return
    ''' generated addresses instead of "Empty".
    ''' </summary>
    Public Mode As CrawlerSession.enum_CrawlerMode
    Public FreeWillMode As CrawlerSession.enum_FreewillMode
    ''' <summary>
    ''' Names the folder under Queues that holds this session's files and prefixes the IPLIST keys,
    ''' so sessions in different folders keep separate queues and separate IP counters.
    ''' </summary>
    Public WorkingDirectory As String
    ' The workers of a session share its queue files, so Add and GetURL hold this lock while they
    ' read and rewrite them: under Mono a second writer empties a file even when it is refused.
    Private Shared QueueLock As New Object


    ''' <summary>
    ''' Scans the file line by line for the first line that is neither the XML declaration nor the
    ''' opening root and lacks a complete entry with both tags. That line is replaced by the closing
    ''' root tag and everything after it is dropped. For example, the master lines &lt;?xml...?&gt;,
    ''' &lt;Hosts&gt;, &lt;Host Status="0"&gt;abc&lt;/Host&gt;, &lt;Host Sta become four lines
    ''' ending in &lt;/Hosts&gt;. If no such line exists, the closing tag is appended instead. The
    ''' file is then rewritten in place and the repair is logged.
    ''' </summary>
    Public Function RepairQueue(ByVal FileName As String, ByVal pQueueType As QueueService.QueueType) As Long
        Try

            Dim Fixed As Boolean = False
            Dim MyLines() As String = IO.File.ReadAllLines(FileName)
            Dim X As Long
            For X = LBound(MyLines) To UBound(MyLines)


                Select Case pQueueType
                    Case QueueService.QueueType.Master

                        Dim NoProblem As Boolean = False
                        Dim FoundStart As Boolean = False
                        Dim FoundEnd As Boolean = False

                        'first check if it's the start of the document
                        If InStr(MyLines(X), "<Hosts>", CompareMethod.Text) > 0 Or InStr(MyLines(X), "<?xml", CompareMethod.Text) > 0 Then
                            NoProblem = True
                        End If

                        If NoProblem = False Then
                            If InStr(MyLines(X), "<Host Status", CompareMethod.Text) > 0 Then
                                FoundStart = True
                            End If
                            If InStr(MyLines(X), "</Host>", CompareMethod.Text) > 0 Then
                                FoundEnd = True
                            End If

                            ' An entry counts as whole only if a single line holds both of its
                            ' tags, so any other line, including a closing root already present,
                            ' ends the kept part here.
                            If FoundStart = False Or FoundEnd = False Then
                                MyLines(X) = "</Hosts>"
                                Fixed = True
                                ReDim Preserve MyLines(0 To X)
                                GoTo Leave
                            End If
                        End If

                        ' A declaration or root line that also contains the closing root, such as
                        ' a one-line document, counts as already closed, so nothing is appended
                        ' after the loop.
                        If InStr(MyLines(X), "</Hosts>", CompareMethod.Text) > 0 Then
                            Fixed = True
                        End If

                    Case QueueService.QueueType.Site
                        Dim NoProblem As Boolean = False
                        Dim FoundStart As Boolean = False
                        Dim FoundEnd As Boolean = False

                        'first check if it's the start of the document
                        If InStr(MyLines(X), "<Addresses>", CompareMethod.Text) > 0 Or InStr(MyLines(X), "<?xml", CompareMethod.Text) > 0 Then
                            NoProblem = True
                        End If

                        If NoProblem = False Then
                            If InStr(MyLines(X), "<Link", CompareMethod.Text) > 0 Then
                                FoundStart = True
                            End If
                            If InStr(MyLines(X), "</Link>", CompareMethod.Text) > 0 Then
                                FoundEnd = True
                            End If

                            If FoundStart = False Or FoundEnd = False Then
                                MyLines(X) = "</Addresses>"
                                Fixed = True
                                ReDim Preserve MyLines(0 To X)
                                ' Exit For leaves X on the replaced line; the code after the loop
                                ' relies on that index.
                                Exit For
                            End If
                        End If

                        If InStr(MyLines(X), "</Hosts>", CompareMethod.Text) > 0 Then
                            Fixed = True
                        End If

                End Select
            Next X


Leave:

            ' After a full scan, X is one past the last index, so the array grows by two and the
            ' closing tag goes in the last slot; the unset slot before it is written as an empty
            ' line.
            If pQueueType = QueueService.QueueType.Master Then
                If Fixed = False Then
                    ReDim Preserve MyLines(0 To X + 1)
                    MyLines(X + 1) = "</Hosts>"
                End If

            Else

                If Fixed = False Then
                    ReDim Preserve MyLines(0 To X + 1)
                    MyLines(X + 1) = "</Addresses>"
                End If


            End If
            ' N is a fresh exception that only gives the log entry an error object; the queue type
            ' is appended to the message as its number.
            Dim N As New System.Exception
            File.WriteAllLines(FileName, MyLines)

            ELOG.AddError(N, "QUEUE REPAIRED-" & pQueueType)

        Catch ex As Exception
            ELOG.AddError(ex, "None Provided")
            If Debugger.IsAttached Then Stop
        End Try

    End Function

    Public Function GetIPAddress() As String

        Dim EndIP(3) As String
        Dim pStartIP(3) As String


        Tools.SplitIP(CurSession.StartIP, pStartIP)
        Tools.SplitIP(CurSession.EndIP, EndIP)


        ' The octets are kept per working directory under the keys WorkingDirectory & "1" to "4".
        ' They are seeded one below StartIP only on the first call, and later calls continue from
        ' the stored position, the address last handed out.
        If PublicDeclares.IPLIST.ContainsKey(WorkingDirectory & "1") = False Then
            PublicDeclares.IPLIST.Add(WorkingDirectory & "1", pStartIP(0))
        End If
        If PublicDeclares.IPLIST.ContainsKey(WorkingDirectory & "2") = False Then
            PublicDeclares.IPLIST.Add(WorkingDirectory & "2", pStartIP(1))
        End If
        If PublicDeclares.IPLIST.ContainsKey(WorkingDirectory & "3") = False Then
            PublicDeclares.IPLIST.Add(WorkingDirectory & "3", pStartIP(2))
        End If
        If PublicDeclares.IPLIST.ContainsKey(WorkingDirectory & "4") = False Then
            PublicDeclares.IPLIST.Add(WorkingDirectory & "4", pStartIP(3) - 1)
        End If


        Dim Bit1 As Short = PublicDeclares.IPLIST(WorkingDirectory & "1")
        Dim Bit2 As Short = PublicDeclares.IPLIST(WorkingDirectory & "2")
        Dim Bit3 As Short = PublicDeclares.IPLIST(WorkingDirectory & "3")
        Dim Bit4 As Short = PublicDeclares.IPLIST(WorkingDirectory & "4")


        ' Once the end address has been handed out, every later call returns "Empty".
        If Bit1 = EndIP(0) AndAlso Bit2 = EndIP(1) AndAlso Bit3 = EndIP(2) AndAlso Bit4 = EndIP(3) Then
            Return "Empty"
        End If
        'increment after each run
        Bit4 += 1
        If Bit4 > 255 Then Bit4 = 0 : Bit3 += 1
        If Bit3 > 255 Then Bit3 = 0 : Bit2 += 1
        If Bit2 > 255 Then Bit2 = 0 : Bit1 += 1
        ' First octets 0, 10, 169 and 172 are stepped over by one, and reaching 255 returns
        ' "Empty" without storing anything.
        If Bit1 = 0 Then Bit1 += 1
        If Bit1 = 10 Then Bit1 += 1
        If Bit1 = 169 Then Bit1 += 1
        If Bit1 = 172 Then Bit1 += 1
        If Bit1 = 255 Then Return "Empty"

        ' Only an address that is actually returned gets stored, so the next call starts from it.
        PublicDeclares.IPLIST(WorkingDirectory & "1") = Bit1 : PublicDeclares.IPLIST(WorkingDirectory & "2") = Bit2 : PublicDeclares.IPLIST(WorkingDirectory & "3") = Bit3 : PublicDeclares.IPLIST(WorkingDirectory & "4") = Bit4

        Return "http://" & Bit1 & "." & Bit2 & "." & Bit3 & "." & Bit4 & "/"
    End Function

    ''' <summary>
    ''' Writes a master file holding just an empty Hosts root, but only when WorkingDirectory is set
    ''' and no master file exists yet; an existing file is left untouched and the folder itself is
    ''' not created here.
    ''' </summary>
    Function CreateMasterQueue()
        If Not WorkingDirectory = "" Then
            'create a new master queue xml
            If Not File.Exists(Application.StartupPath & "\Queues\" & WorkingDirectory & "\MasterQueue.Xml") Then
                Dim NewXML As New XmlDocument

                NewXML.LoadXml("<?xml version=""1.0"" encoding=""utf-8"" ?><Hosts></Hosts>")
                NewXML.Save(Application.StartupPath & "\Queues\" & WorkingDirectory & "\MasterQueue.Xml")
            End If
        End If
    End Function


    Public SiteList As Collection

    ''' <summary>
    ''' Returns the stored name of one host chosen at random among those whose Status matches
    ''' CrawlerSession.enum_Status.New; that name is also the site file's base name. Int(Count *
    ''' Rnd()) lies between 0 and Count - 1, so 3 hosts and Rnd 0.7 give index 2. With no matches
    ''' the index is 0, the node list yields Nothing and the result is "Empty".
    ''' </summary>
    Private Function GetQueue() As String
reget:
        Dim xRoot As XmlElement
        Dim xNode As XmlElement
        Dim qDoc As New XmlDocument
        Dim xNodes As XmlNodeList

        Try

            qDoc.Load(Application.StartupPath & "\Queues\" & WorkingDirectory & "\MasterQueue.Xml")
            xRoot = qDoc.DocumentElement

            ' The enum is concatenated as its number, the same form AddQueue writes into new
            ' hosts.
            xNodes = xRoot.SelectNodes("/Hosts/Host[@Status = '" & CrawlerSession.enum_Status.New & "']")

            'ok get a random host
            Randomize()
            Dim idx As Long = CInt(Int(xNodes.Count * Rnd()))
            xNode = xNodes(idx)

            If IsNothing(xNode) Then
                GetQueue = "Empty"
            Else
                Return xNode.InnerText
            End If

        Catch E As Exception
            ' A locked file is retried at once, with no retry count. After a repair, or on the
            ' other lock message, the function ends without setting its result, so the caller
            ' receives Nothing rather than a host name.
            If InStr(E.Message, "The process cannot access the file") > 0 Or InStr(E.Message, "Sharing violation") > 0 Then
                GoTo reget

            ElseIf InStr(E.Message, "Unexpected end of file while parsing Name") > 0 Then

                'REPAIR FILE
                RepairQueue(Application.StartupPath & "\Queues\" & WorkingDirectory & "\MasterQueue.Xml", QueueService.QueueType.Master)


            ElseIf InStr(E.Message, " it is being used by another process.") > 0 Then

            Else
                ELOG.AddError(E, "None Provided")
            End If
        Finally
            qDoc = Nothing
            xRoot = Nothing
            xNode = Nothing
            xNodes = Nothing
        End Try

    End Function


    Dim MyURI As Uri

    ''' <summary>
    ''' Linear search over all Host elements that returns the first match, or Nothing if there is
    ''' none. String.Equals is an ordinal, case-sensitive match, unlike = under Option Compare Text.
    ''' Because the XPath is absolute, xRoot only supplies the document.
    ''' </summary>
    Private Function FindHost(ByVal xRoot As XmlElement, ByVal Name As String) As XmlElement
        For Each HostElement As XmlElement In xRoot.SelectNodes("/Hosts/Host")
            If String.Equals(HostElement.InnerText, Name) Then Return HostElement
        Next
        Return Nothing
    End Function

    Private Function QueueExists(ByVal Name As String) As Boolean
        Dim xRoot As XmlElement
        Dim xNode As XmlElement
        Dim qDoc As XmlDocument
reget:
        qDoc = New XmlDocument

        Try

            qDoc.Load(Application.StartupPath & "\Queues\" & WorkingDirectory & "\MasterQueue.Xml")
            xRoot = qDoc.DocumentElement


            xNode = FindHost(xRoot, Name)


            If IsNothing(xNode) Then
                Return False

            Else
                Return True

            End If

        Catch E As Exception
            ' Only "being used by another process" (Mono: "Sharing violation") is retried. Other errors
            ' are logged, and the function then returns False.
            If InStr(E.Message, " it is being used by another process.") > 0 Or InStr(E.Message, "Sharing violation") > 0 Then
                GoTo reget
            Else
                ELOG.AddError(E, "None Provided")
            End If
        Finally
            xRoot = Nothing
            xNode = Nothing
            qDoc = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Sets the named host's Status to Mark's number and writes the master file back. The file is
    ''' saved even when no host matches, and errors from a locked file are retried at once.
    ''' </summary>
    Private Function MarkQueue(ByVal Name As String, ByVal Mark As QueueMark)
        Dim xRoot As XmlElement
        Dim xNode As XmlElement
        Dim qDoc As XmlDocument
reget:
        qDoc = New XmlDocument

        Try

            qDoc.Load(Application.StartupPath & "\Queues\" & WorkingDirectory & "\MasterQueue.Xml")
            xRoot = qDoc.DocumentElement

            xNode = FindHost(xRoot, Name)

            If Not IsNothing(xNode) Then
                xNode.Attributes("Status").InnerXml = Mark
                xRoot.ReplaceChild(xNode, xNode)
            End If
            qDoc.Save(Application.StartupPath & "\Queues\" & WorkingDirectory & "\MasterQueue.Xml")

        Catch E As Exception
            If InStr(E.Message, "The process cannot access the file") > 0 Then
                GoTo reget
            ElseIf InStr(E.Message, " it is being used by another process.") > 0 Or InStr(E.Message, "Sharing violation") > 0 Then
                GoTo reget
            Else
                ELOG.AddError(E, "None Provided")
            End If

        Finally
            xRoot = Nothing
            xNode = Nothing
            qDoc = Nothing
        End Try


    End Function


    ''' <summary>
    ''' Registers a new site by appending a Host entry with Status set to
    ''' CrawlerSession.enum_Status.New's number and saving the master file. It then writes Name.xml
    ''' holding a single New Link for StartURL, overwriting any site file of that name. Only
    ''' master-file errors restart the routine; site-file errors are logged, shown in a message box
    ''' and not retried.
    ''' </summary>
    Private Function AddQueue(ByVal Name As String, ByVal StartURL As String)
        Dim xRoot As XmlElement
        Dim xNode As XmlElement
        Dim xAtt As XmlAttribute

        Dim qDoc As XmlDocument
reget:
        Dim NewDoc As New XmlDocument
        qDoc = New XmlDocument

        Try

            qDoc.Load(Application.StartupPath & "\Queues\" & WorkingDirectory & "\MasterQueue.Xml")
            xRoot = qDoc.DocumentElement


            xNode = qDoc.CreateElement("Host")
            xAtt = qDoc.CreateAttribute("Status")
            xNode.InnerText = Name
            xAtt.InnerXml = CrawlerSession.enum_Status.New
            xNode.Attributes.Append(xAtt)
            xRoot.AppendChild(xNode)

            qDoc.Save(Application.StartupPath & "\Queues\" & WorkingDirectory & "\MasterQueue.Xml")

            Try
                NewDoc.LoadXml("<?xml version=""1.0"" encoding=""utf-8"" ?><Addresses></Addresses>")
                Dim link As XmlElement = NewDoc.CreateElement("Link")
                link.InnerText = StartURL
                xAtt = NewDoc.CreateAttribute("Status")
                xAtt.InnerText = "New"
                link.Attributes.Append(xAtt)
                xAtt = NewDoc.CreateAttribute("URL")
                xAtt.InnerText = StartURL
                link.Attributes.Append(xAtt)
                NewDoc.DocumentElement.AppendChild(link)


                NewDoc.Save(Application.StartupPath & "\Queues\" & WorkingDirectory & "\" & Name & ".xml")

            Catch ex As Exception
                ELOG.AddError(ex, "None Provided")
                MsgBox("Unable to create queue " & Name, MsgBoxStyle.Exclamation, "Critical Error")
            End Try


        Catch E As Exception
            If InStr(E.Message, "The process cannot access the file") > 0 Then
                GoTo reget
            ElseIf InStr(E.Message, " it is being used by another process.") > 0 Or InStr(E.Message, "Sharing violation") > 0 Then
                GoTo reget
            Else
                ELOG.AddError(E, "None Provided")
            End If
        Finally
            xRoot = Nothing
            xNode = Nothing
            qDoc = Nothing
            NewDoc = Nothing
            xAtt = Nothing
        End Try

    End Function

    Private Function RemoveQueue(ByVal Name As String)

    End Function


    Public Function Add(ByVal URLs As Collection) As Long
        SyncLock QueueLock
        Dim xRoot As XmlElement
        Dim xNode As XmlElement
        Dim xAtt As XmlAttribute
        Dim sURL As String
        Dim qDoc As New XmlDocument
        Dim ExistsSite As Boolean
        Dim PreviousSite As String


        Try
            ' With an empty collection nothing is read or written, and the result is still 1.
            If URLs.Count > 0 Then    'we need to check for URL's, (we may just want to save the xml doc)
                For Each sURL In URLs
                    Console.WriteLine(sURL)
                    Try
                        ' MyURI is a field so that the XmlException handler below can still reach
                        ' the host being processed. A relative or malformed URL throws here; the
                        ' inner handler logs it and moves on to the next URL.
                        MyURI = New Uri(sURL)
                        If MyURI.Host = "" Then Continue For

                        If Not MyURI.Host.Replace(".", "") = PreviousSite Then
                            ExistsSite = QueueExists(MyURI.Host.Replace(".", ""))

                            If ExistsSite = False Then
                                If Not MyURI.Host = "" Then
                                    AddQueue(MyURI.Host.Replace(".", ""), sURL)
                                Else
                                    GoTo getanother
                                End If
                            End If

                            ' The outgoing site's links are saved before qDoc is reloaded, or the
                            ' links just added to it would be lost. On the first URL, PreviousSite
                            ' is empty and nothing is saved.
                            If Not PreviousSite = "" Then
                                Try
                                    qDoc.Save(Application.StartupPath & "\Queues\" & WorkingDirectory & "\" & PreviousSite & ".xml")
                                Catch ex As Exception
                                    ELOG.AddError(ex, "None Provided")
                                End Try

                            End If
                            qDoc.Load(Application.StartupPath & "\Queues\" & WorkingDirectory & "\" & MyURI.Host.Replace(".", "") & ".xml")

                            ' Every host that receives URLs has its master Status rewritten to
                            ' QueueMark.Open's number, even if GetURL had closed it.
                            MarkQueue(MyURI.Host.Replace(".", ""), QueueMark.Open)

                            xRoot = qDoc.DocumentElement
                        End If

                        ' Duplicates are found by an exact, case-sensitive match on the URL
                        ' attribute, whatever the link's status. A new site's start URL, already
                        ' written by AddQueue, is found here and not added twice.
                        xNode = Nothing
                        For Each LinkElement As XmlElement In xRoot.SelectNodes("Link")
                            If String.Equals(LinkElement.GetAttribute("URL"), sURL) Then
                                xNode = LinkElement
                                Exit For
                            End If
                        Next

                        If IsNothing(xNode) Then
                            xNode = qDoc.CreateElement("Link")
                            xAtt = qDoc.CreateAttribute("Status")
                            xAtt.InnerXml = "New"
                            xNode.Attributes.Append(xAtt)
                            xAtt = qDoc.CreateAttribute("URL")
                            xAtt.InnerText = sURL
                            xNode.Attributes.Append(xAtt)
                            xRoot.AppendChild(xNode)
                            Console.WriteLine("Adding.." & sURL)
                        End If
                        PreviousSite = MyURI.Host.Replace(".", "")

                    Catch E As Exception
                        ELOG.AddError(E, "None Provided")
                    End Try

                Next
                ' Saves the last site touched; earlier sites were saved each time the host
                ' changed.
                qDoc.Save(Application.StartupPath & "\Queues\" & WorkingDirectory & "\" & PreviousSite & ".xml")
            End If

            Add = 1 'success

        Catch E As IO.IOException

            ' The log entry names the site file and lists every URL passed in, because the one
            ' that failed is not recorded.
            Dim ErrorText As String = "In File " & PreviousSite & ".xml" & vbNewLine & "While Adding..." & vbNewLine
            For Each ListedURL As String In URLs
                ErrorText += ListedURL & vbNewLine
            Next
            ELOG.AddError(E, ErrorText)
            Add = 3

        Catch S As XmlException
            ' Rebuilds the site file from the URL being processed when the error was thrown, using
            ' the values held in MyURI and sURL.
            If InStr(LCase(S.Message), "does not contain root element") > 0 Then
                AddQueue(MyURI.Host.Replace(".", ""), sURL)
            End If
            Add = 4

        Catch v As Exception

        Finally
            qDoc = Nothing
            xRoot = Nothing
            ExistsSite = Nothing
            sURL = Nothing
            xNode = Nothing
            xAtt = Nothing
            PreviousSite = Nothing

        End Try

getanother:
        End SyncLock
    End Function

    ''' <summary>
    ''' Hands out one URL by choosing a random New host and marking its first Link with Status
    ''' 'New', in document order, as 'Processed'. It then saves the site file and returns that
    ''' link's URL attribute. For links Processed A, New B, New C it returns B and leaves C for the
    ''' next call. When no host is left, it falls back to IP discovery or returns "Empty".
    ''' </summary>
    Public Function GetURL() As String
        SyncLock QueueLock
        ' Declared above the label so the count survives each jump back. The jump after closing a
        ' host does not add to it, so exhausted hosts are closed one after another until a link is
        ' found or no host remains.
        Dim Tries As Integer = 0
getanother:
        Dim xRoot As XmlElement
        Dim xNode As XmlElement
        Dim qDoc As New XmlDocument
        Dim Site As String

        Try

            Site = GetQueue()

            If Not Site = "Empty" Then
                qDoc.Load(Application.StartupPath & "\Queues\" & WorkingDirectory & "\" & Site & ".xml")
                xRoot = qDoc.DocumentElement

            Else
                'hey, try creating new IP Addresses...
                If Mode = CrawlerSession.enum_CrawlerMode.Freewill Then
                    Select Case FreeWillMode
                        Case CrawlerSession.enum_FreewillMode.IpDiscovery
                            Return GetIPAddress()
                    End Select
                End If

                'this is if we want to abort at this point...
                Return "Empty"
            End If

            xNode = xRoot.SelectSingleNode("/Addresses/Link[@Status = 'New']")
            If IsNothing(xNode) Then
                ' A host with no New link left is marked Closed in the master file before another
                ' host is drawn.
                MarkQueue(Site, QueueMark.Closed)
                GoTo getanother
            End If

            xNode.Attributes("Status").InnerXml = "Processed"
            xRoot.ReplaceChild(xNode, xNode)
            qDoc.Save(Application.StartupPath & "\Queues\" & WorkingDirectory & "\" & Site & ".xml")

            GetURL = xNode.Attributes("URL").InnerText

        Catch E As Exception
            ELOG.AddError(E, "None Provided")
            ' Any failure is logged and the whole selection starts again, three times at most;
            ' then the queue answers "Empty".
            Tries += 1
            If Tries < 3 Then GoTo getanother
            Return "Empty"
        End Try

        End SyncLock
    End Function


End Class
