' Crawls web pages taken from a queue service and stores what it finds through a data service,
' following the session's settings. Crawl drives the work: it copies the session's settings into
' the queue and data services, then takes one address at a time, waits, downloads it with GetURL,
' sends the links it finds back to the queue in host groups, applies the required and banned
' keywords, and stores page text, image references or mailto addresses according to the collection
' mode. The link, image and email extractors work the same way: a regular expression finds whole
' tags, the attribute is pulled out of each tag, and the value is resolved against the page
' address. StopCrawl sets a flag that Crawl checks once per address, and RESETFLAG must run before
' a stopped instance crawls again. Option Compare Text makes the = comparisons and default InStr
' calls on strings in this file case-insensitive.
Option Compare Text

Imports System.Text.RegularExpressions
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Net.Sockets
Imports selraro.PublicDeclares

''' <summary>
''' Each instance crawls for one CrawlerSession. Callers set Session before calling Crawl and read
''' Status when StatusTextChanged fires. The public counters keep growing across calls on the same
''' instance.
''' </summary>
Public Class Crawler
    ''' <summary>
    ''' StopCrawl sets this and Crawl reads it at the top of each pass of its loop, so the page in
    ''' progress still finishes. Only RESETFLAG clears it. While it stays True, a new Crawl call
    ''' leaves before fetching its first address.
    ''' </summary>
    Private STOPFLAG As Boolean = False
    Public RemoveScripts As Boolean
    ''' <summary>
    ''' Holds one image tag's values as found by GetImageLinks. Src is resolved and filtered by
    ''' crawl mode. Title and Alt hold the attribute text as written, lowercased because the whole
    ''' page is lowercased before matching.
    ''' </summary>
    Private Structure ImageLink
        Dim Src As String
        Dim Title As String
        Dim Alt As String
    End Structure
    ''' <summary>
    ''' Crawl copies this from Session.CrawlerMode when it starts, and the extractors read it to
    ''' decide which found addresses to keep.
    ''' </summary>
    Public CrawlerMode As C_Mode
    ''' <summary>
    ''' Text shown to listeners. Crawl follows each change with StatusTextChanged, so handlers read
    ''' the new value here.
    ''' </summary>
    Public Status As String
    Public DatabaseSettings As New Database_Settings
    Private DS As DataService
    ''' <summary>
    ''' Supplies the crawl settings: mode, site list, keyword lists, size limit, collection options,
    ''' and the name that keys the shared statistics.
    ''' </summary>
    Public Session As New CrawlerSession
    ''' <summary>
    ''' Set only at the end of Crawl, after the queue runs dry or a stop is seen. RESETFLAG clears
    ''' it.
    ''' </summary>
    Public Finished As Boolean = False
    Public IsStopped As Boolean
    ''' <summary>
    ''' When True, Crawl does not add another instance to SessionInstanceCount for a session name it
    ''' already holds. RESETFLAG sets it.
    ''' </summary>
    Public Reset As Boolean = False
    Private qs As QueueService
    ''' <summary>
    ''' w_Count counts downloads that returned content and w_MissCount counts addresses that gave
    ''' none. Crawl never resets either one.
    ''' </summary>
    Public w_Count As Long
    Public w_MissCount As Long
    ''' <summary>
    ''' Crawl adds one for each page dropped by the required or banned keyword checks.
    ''' </summary>
    Public DiscardCount As Long
    Public KeepCount As Long
    Public Count As Label
    Public MissCount As Label


    Private Const INTERNET_OPEN_TYPE_PRECONFIG As Integer = 0  'use registry configuration
    Private Const INTERNET_OPEN_TYPE_DIRECT As Integer = 1   'direct to net
    Private Const INTERNET_OPEN_TYPE_PROXY As Integer = 3

    ''' <summary>
    ''' OpenURL sends this as the user agent. The OS name follows "Mozilla 4.0" directly, with no
    ''' separator.
    ''' </summary>
    Private scUserAgent As String = "Mozilla 4.0" & My.Computer.Info.OSFullName

    ''' <summary>
    ''' WinINet flag that makes InternetOpenUrl fetch from the server instead of from a cached copy.
    ''' </summary>
    Private Const INTERNET_FLAG_RELOAD As Integer = &H80000000
    ''' <summary>
    ''' Only OpenURL in this class uses these WinINet declarations. GetURL uses WebRequest instead.
    ''' </summary>
    Private Declare Function InternetOpen Lib "wininet.dll" Alias _
       "InternetOpenA" (ByVal sAgent As String, ByVal lAccessType As Long, _
       ByVal sProxyName As String, ByVal sProxyBypass As String, _
       ByVal lFlags As Long) As Long

    Private Declare Function InternetOpenUrl Lib "wininet.dll" Alias _
       "InternetOpenUrlA" (ByVal hOpen As Long, ByVal sUrl As String, _
       ByVal sHeaders As String, ByVal lLength As Long, _
       ByVal lFlags As Long, ByVal lContext As Long) As Long


    Private Declare Function InternetReadFile Lib "wininet.dll" _
       (ByVal hFile As Long, ByVal sBuffer As String, ByVal lNumBytesToRead As Long, _
       ByVal lNumberOfBytesRead As Long) As Integer

    Private Declare Function InternetCloseHandle Lib "wininet.dll" _
       (ByVal hInet As Long) As Integer

    ''' <summary>
    ''' Creates the helper services once per instance. Crawl later overwrites their settings from
    ''' Session, so Session must be set before Crawl is called, not before construction.
    ''' </summary>
    Public Sub New()
        DatabaseSettings = New Database_Settings
        qs = New QueueService
        DS = New DataService
    End Sub

    ''' <summary>
    ''' Downloads a page through WinINet. It opens a session with the registry proxy settings, opens
    ''' the URL without the cache, and appends chunks until a read returns zero bytes, then closes
    ''' both handles. Pageuri is set from the requested address, not from any redirect target.
    ''' </summary>
    Private Function OpenURL(ByVal sUrl As String, ByRef Pageuri As Uri, ByRef m_DLSize As Long) As String
        Dim sBuffer As String
        Dim lBytesIn As Long
        Dim bMore As Boolean, bRet As Boolean
        Dim hOpen As Long, hFile As Long

        sBuffer = Space$(2048)
        ' new Uri throws on a relative or malformed address before any network call is made.
        Pageuri = New Uri(sUrl)

        Dim sPage As String


        hOpen = InternetOpen(scUserAgent, _
            INTERNET_OPEN_TYPE_PRECONFIG, vbNullString, vbNullString, 0)

        hFile = InternetOpenUrl(hOpen, sUrl, vbNullString, 0, _
            INTERNET_FLAG_RELOAD, 0)

        bMore = True

        Do While bMore = True
            sBuffer = Nothing

            bRet = InternetReadFile(hFile, sBuffer, _
                Len(sBuffer), lBytesIn)

            ' Only the first lBytesIn characters of the buffer hold data from this read.
            sPage = sPage + Left$(sBuffer, lBytesIn)

            ' A read that returns zero bytes marks the end of the response.
            If lBytesIn = 0 Then
                bMore = False
            End If
        Loop

        'Close the URL and HTTP session
        If (hFile <> 0) Then Call InternetCloseHandle(hFile)
        If (hOpen <> 0) Then Call InternetCloseHandle(hOpen)

        OpenURL = sPage

    End Function
    Private Sub UpdateStatistics()
    End Sub

    ''' <summary>
    ''' Peace fires once per address, just before the download. TicksChanged carries the elapsed
    ''' ticks for one address. StatusTextChanged follows each change of Status.
    ''' </summary>
    Public Event Peace()
    Public Event TicksChanged(ByVal Ticks As Long)
    Public Event StatusTextChanged()

    ''' <summary>
    ''' Downloads a page with WebRequest and decodes it as UTF-8, whatever charset the server
    ''' declares. Pageuri receives the response address, so after a redirect the links are resolved
    ''' against the final location. On an error the exception is logged and the text read so far is
    ''' returned. That text is Nothing if the failure came before reading, and Crawl counts that as
    ''' a miss.
    ''' </summary>
    Private Function GetURL(ByVal m_url As String, ByRef Pageuri As Uri, ByRef m_DLSize As Long) As String
        Dim resStream As Stream
        Dim Req As System.Net.WebRequest
        Dim Resp As System.Net.WebResponse
        Dim sHTML As String

        Try
            ' create a request object
            Req = System.Net.WebRequest.Create(m_url)
            ' A setting of exactly 30000 means no timeout. Any other value is used as
            ' milliseconds.
            If COptions.InternetResourceTimeout = 30000 Then
                Req.Timeout = Threading.Timeout.Infinite
            Else
                Req.Timeout = COptions.InternetResourceTimeout
            End If

            ' GetResponse throws for failed requests and timeouts, and those errors land in the
            ' catch.
            Resp = Req.GetResponse()

            Pageuri = Resp.ResponseUri


            resStream = Resp.GetResponseStream()

            Dim resEncoding As System.Text.Encoding
            resEncoding = System.Text.Encoding.GetEncoding("utf-8")

            Dim m_BufSize As Long = 0

            Dim readStream As New System.IO.StreamReader(resStream, resEncoding)
            ' Read from the stream.
            Dim read(256) As [Char]
            ' Read 256 charcters at a time.
            Dim charCount As Integer = readStream.Read(read, 0, 256)


            ' The first chunk is read before the loop. Each pass appends the current chunk and
            ' then reads the next one, so the loop ends when Read returns 0 at the end of the
            ' stream.
            Do While charCount > 0
                ' Append the characters read to the page text.
                Dim tempString As New [String](read, 0, charCount)
                sHTML = sHTML & tempString
                charCount = readStream.Read(read, 0, 256)

                ' The counter grows by a full 256 for every read, whatever charCount was, so it
                ' counts read calls rather than exact characters.
                m_BufSize += 256 'add another 256 to the total size.

                ' DownloadSizeLimit is scaled by 1000. Example: a limit of 50 gives 50000. After
                ' 195 reads the counter is 49920, so the loop exits after the 196th chunk is
                ' appended, at 50176, and the rest of the response is not read.
                If m_BufSize >= (Session.DownloadSizeLimit * 1000) Then
                    Exit Do
                End If

            Loop


            ' Returned through the ByRef parameter. Crawl passes a variable here but does not read
            ' it afterwards.
            m_DLSize = m_BufSize


            Resp.Close()
            readStream.Close()

        Catch ex As System.Exception
            ' catch errors
            ELog.AddError(ex, "None Provided")
        Finally
            ' The response is closed on an error too, so its connection goes back to the pool.
            If Not IsNothing(Resp) Then Resp.Close()
            Req = Nothing
            Resp = Nothing
        End Try

        GetURL = sHTML

    End Function

    ''' <summary>
    ''' Returns the content attribute of a keywords meta tag, or "N/A" when the tag or its content
    ''' attribute is missing. The result is in upper case because the whole text is upper-cased
    ''' first. It matches the exact text &lt;META NAME="KEYWORDS" with a single space and expects no
    ''' spaces around the equals sign of content. When an error is caught the function returns
    ''' Nothing, which Crawl turns into "N/A".
    ''' </summary>
    Private Function GetKeywords(ByVal PageText As String) As String
        PageText = UCase(PageText)
        Dim g1 As Long
        Dim Pos2 As Long
        Try
            g1 = InStr(1, PageText, "<META NAME=""KEYWORDS""", CompareMethod.Text)

            If g1 <> 0 Then



                ' The tag ends at the first ">" after its start. sBuf then runs from "<META" up
                ' to, but not including, that ">".
                Pos2 = InStr(g1 + 1, PageText, ">", CompareMethod.Text)

                Dim sBuf As String = Mid(PageText, g1, Pos2 - g1)

                ' From here the positions are relative to sBuf, not to the page.
                g1 = InStr(1, sBuf, "CONTENT", CompareMethod.Text)
                If g1 <> 0 Then
                    ' Skipping 9 characters passes over CONTENT=" (seven letters, the equals sign
                    ' and the quote). Example: for <META NAME="KEYWORDS" CONTENT="A,B">, the value
                    ' starts after that quote and ends at the next quote, giving A,B.
                    Pos2 = InStr(g1 + 9, sBuf, ControlChars.Quote, CompareMethod.Text)
                    GetKeywords = Mid(sBuf, g1 + 9, Pos2 - (g1 + 9))
                Else
                    GetKeywords = "N/A"
                End If

            Else
                GetKeywords = "N/A"

            End If
        Catch ex As System.Exception
            ELog.AddError(ex, "None Provided")
        End Try


    End Function

    ''' <summary>
    ''' Adds to links every address found in the given attribute of the given tag, after resolving
    ''' it against pageUri and filtering it by crawl mode. The collection is created only when it is
    ''' Nothing, so repeated calls with the same collection accumulate and share one duplicate
    ''' check. Crawl relies on this when it calls once per LinkFilter entry. Exceptions are
    ''' swallowed: a failing address is skipped, and a failure outside the per-address block ends
    ''' the scan.
    ''' </summary>
    Private Function GetPageLinks(ByVal pageUri As System.Uri, ByVal pageBody As String, ByVal tag As String, ByVal attribute As String, ByRef links As Collection)
        Try

            If IsNothing(links) Then
                links = New Collection
            End If

            ' Example with tag "a": "<a href=x class=y>" matches as a whole. "<a>" does not match,
            ' because at least one space must follow the tag name.
            Dim patternMatchesTheEntireTag As String = String.Format("< *{0} +[^<>]*>", tag)

            ' patternMatchesTheHrefAttributeSubstringOnly.  We want to isolate the
            ' URL of the link. Since the <A> might contain a class, title
            ' stmt, etc, we can't just look for the href= part.  We have to locate the tag 
            ' as a string first, then search within that for the href.
            Dim patternMatchesTheHrefAttributeSubstringOnly As String = String.Format("{0} *= *([^ >])*", attribute)

            Dim matchesFromPageBody As MatchCollection

            ' Strip out carriage returns, tabs, etc.
            pageBody = Regex.Replace(pageBody, "(\n|\r|\t)", " ")

            ' The body is lowercased before matching, so every address found here is stored in
            ' lower case, paths and queries included.
            matchesFromPageBody = Regex.Matches(LCase(pageBody), patternMatchesTheEntireTag, RegexOptions.IgnoreCase)

            Dim singleMatchFromPageBody As Match

            For Each singleMatchFromPageBody In matchesFromPageBody
                If singleMatchFromPageBody.Groups(0).Success Then
                    Dim tagFromPageBody As String = singleMatchFromPageBody.Groups(0).Captures(0).ToString()
                    ' The attribute pattern takes the name, an equals sign with optional spaces,
                    ' and then every character up to the first space or ">". A quoted value that
                    ' contains a space is therefore cut at that space.
                    Dim hrefFromTag As Match = Regex.Match(tagFromPageBody, patternMatchesTheHrefAttributeSubstringOnly, System.Text.RegularExpressions.RegexOptions.IgnoreCase)


                    If hrefFromTag.Groups(0).Success Then
                        Dim u As String = hrefFromTag.Groups(0).Captures(0).ToString()

                        ' Quotes are removed anywhere in the match, not only around the value.
                        u = Regex.Replace(u, "'", "")

                        u = Regex.Replace(u, ControlChars.Quote, "")
                        ' Dropping attribute.Length + 1 characters removes the name and the equals
                        ' sign, which assumes no spaces around the equals sign. Example:
                        ' href="/a/b" becomes href=/a/b after quote removal, then /a/b.
                        u = u.Substring(attribute.Length + 1)

                        Try
                            'Format URL to be consistant 
                            Dim relativeUrl As New System.Uri(pageUri, u)
                            u = relativeUrl.AbsoluteUri

                            ' Freewill keeps links on any host. Site_Restricted keeps only hosts
                            ' that match a session site. Page_Restricted keeps none.
                            Select Case Me.CrawlerMode


                                Case C_Mode.Freewill
                                    ' An address is dropped if it contains mailto:, the text
                                    ' javascript, or a # anywhere.
                                    If InStr(LCase(u), "mailto:", CompareMethod.Text) = 0 Then
                                        If InStr(LCase(u), "#", CompareMethod.Text) = 0 Then

                                            If InStr(LCase(u), "javascript", CompareMethod.Text) = 0 Then
                                                ' CheckEXT must report the web page type for the
                                                ' address to be kept.
                                                If CheckEXT(u) = C_URL_Valid_Type.OK Then
                                                    'it's okay, add site to list
                                                    If u.EndsWith("/") Then
                                                        u = Left(u, Len(u) - 1)
                                                    End If
                                                    Dim bFlag As Boolean = False
                                                    Dim bCode As String
                                                    ' GBanlist entries are matched as case-insensitive
                                                    ' substrings of the address, so one entry can reject
                                                    ' many addresses.
                                                    For Each bCode In GBanlist
                                                        If InStr(LCase(u), LCase(bCode), CompareMethod.Text) > 0 Then
                                                            bFlag = True
                                                        End If
                                                    Next
                                                    If bFlag = True Then

                                                    Else
                                                        Select Case Me.Session.HomePageOnly
                                                            Case False
                                                                ' Re-parsing turns a bare host back into host plus
                                                                ' "/", so AbsoluteUri can end in a slash again even
                                                                ' after the trim above.
                                                                Dim sUri As Uri = New Uri(u)
                                                                ' When the collection is empty, the address is added
                                                                ' first, so the scan below finds it and does not add
                                                                ' it a second time.
                                                                If links.Count < 1 Then
                                                                    links.Add(sUri.AbsoluteUri, Nothing, Nothing, Nothing)
                                                                End If
                                                                Dim x As Int16
                                                                Dim fFound As Boolean = False
                                                                For x = 1 To links.Count
                                                                    ' Linear scan over the collection. Under Option
                                                                    ' Compare Text this equality ignores case.
                                                                    If sUri.AbsoluteUri = links.Item(x) Then
                                                                        fFound = True
                                                                        Exit For
                                                                    End If
                                                                Next

                                                                If sUri.AbsoluteUri.EndsWith("/") Then
                                                                    'Remove the / from the end of the link
                                                                    If fFound = True Then

                                                                    Else
                                                                        'Create inline Uri
                                                                        Dim sURIName As String = Left(sUri.AbsoluteUri, Len(sUri.AbsoluteUri) - 1)
                                                                        links.Add(sURIName, Nothing, Nothing, Nothing)
                                                                    End If
                                                                Else
                                                                    If fFound = True Then

                                                                    Else
                                                                        links.Add(sUri.AbsoluteUri, Nothing, Nothing, Nothing)
                                                                    End If
                                                                End If
                                                            Case True
                                                                Dim sUri As Uri = New Uri(u)
                                                                If links.Count < 1 Then
                                                                    links.Add("http://" + sUri.Host, Nothing, Nothing, Nothing)
                                                                End If
                                                                Dim x As Int16
                                                                Dim fFound As Boolean = False
                                                                For x = 1 To links.Count
                                                                    If links.Item(x) = "http://" + sUri.Host Then
                                                                        fFound = True
                                                                        Exit For
                                                                    End If
                                                                Next

                                                                If sUri.Host.EndsWith("/") Then
                                                                    'Remove the / from the end of the link
                                                                    If fFound = True Then

                                                                    Else
                                                                        'Create inline Uri
                                                                        Dim sURIName As String = Left(sUri.Host, Len(sUri.Host) - 1)
                                                                        links.Add("http://" + sURIName, Nothing, Nothing, Nothing)

                                                                    End If
                                                                Else
                                                                    If fFound = True Then

                                                                    Else
                                                                        links.Add("http://" + sUri.Host, Nothing, Nothing, Nothing)
                                                                    End If
                                                                End If


                                                        End Select
                                                    End If
                                                End If


                                            End If
                                        End If
                                    End If
                                Case C_Mode.Site_Restricted


                                    Dim Site As String
                                    For Each Site In Me.Session.SiteList
                                        Dim tUri As Uri = New Uri(u)

                                        ' A site entry that is not an absolute address throws
                                        ' here. The inner catch then skips the link for all
                                        ' remaining sites as well.
                                        Dim PUri As Uri = New Uri(Site)
                                        If InStr(LCase(tUri.Host), LCase(PUri.Host), CompareMethod.Text) > 0 Then


                                            If InStr(LCase(u), "mailto:", CompareMethod.Text) = 0 Then
                                                If InStr(LCase(u), "#", CompareMethod.Text) = 0 Then
                                                    If InStr(LCase(u), "javascript", CompareMethod.Text) = 0 Then
                                                        ' In this branch the slash is trimmed before
                                                        ' CheckEXT. tUri was parsed before the trim, so the
                                                        ' forms stored below come from tUri, not from u.
                                                        If u.EndsWith("/") Then
                                                            u = Left(u, Len(u) - 1)
                                                        End If

                                                        If CheckEXT(u) = C_URL_Valid_Type.OK Then
                                                            'it's okay, add site to list
                                                            Dim bFlag As Boolean = False
                                                            Dim bCode As String
                                                            For Each bCode In GBanlist
                                                                If InStr(LCase(u), LCase(bCode), CompareMethod.Text) > 0 Then
                                                                    bFlag = True
                                                                End If
                                                            Next
                                                            If bFlag = True Then

                                                            Else
                                                                Select Case Me.Session.HomePageOnly
                                                                    Case False

                                                                        If links.Count < 1 Then
                                                                            links.Add(tUri.AbsoluteUri, Nothing, Nothing, Nothing)
                                                                        End If
                                                                        Dim x As Int16
                                                                        Dim fFound As Boolean = False
                                                                        For x = 1 To links.Count
                                                                            If tUri.AbsoluteUri = links.Item(x) Then
                                                                                fFound = True
                                                                                Exit For
                                                                            End If
                                                                        Next

                                                                        ' As in the Freewill branch, a trailing slash on the
                                                                        ' parsed address is dropped when the address is
                                                                        ' added.
                                                                        If tUri.AbsoluteUri.EndsWith("/") Then
                                                                            'Remove the / from the end of the link
                                                                            If fFound = True Then

                                                                            Else
                                                                                'Create inline Uri
                                                                                Dim sURIName As String = Left(tUri.AbsoluteUri, Len(tUri.AbsoluteUri) - 1)
                                                                                links.Add(sURIName, Nothing, Nothing, Nothing)
                                                                            End If

                                                                        Else
                                                                            If fFound = True Then

                                                                            Else
                                                                                links.Add(tUri.AbsoluteUri, Nothing, Nothing, Nothing)
                                                                            End If

                                                                        End If
                                                                    Case True
                                                                        If links.Count < 1 Then
                                                                            links.Add("http://" + tUri.Host, Nothing, Nothing, Nothing)
                                                                        End If
                                                                        Dim x As Int16
                                                                        Dim fFound As Boolean = False
                                                                        For x = 1 To links.Count
                                                                            If "http://" & tUri.Host = links.Item(x) Then
                                                                                fFound = True
                                                                                Exit For
                                                                            End If
                                                                        Next

                                                                        If tUri.Host.EndsWith("/") Then
                                                                            'Remove the / from the end of the link
                                                                            If fFound = True Then

                                                                            Else
                                                                                'Create inline Uri
                                                                                Dim sURIName As String = Left(tUri.Host, Len(tUri.Host) - 1)
                                                                                links.Add("http://" + sURIName, Nothing, Nothing, Nothing)
                                                                            End If
                                                                        Else
                                                                            If fFound = True Then

                                                                            Else
                                                                                links.Add("http://" + tUri.Host, Nothing, Nothing, Nothing)
                                                                            End If
                                                                        End If


                                                                End Select
                                                            End If
                                                        End If
                                                    End If

                                                End If
                                            End If
                                        End If
                                    Next


                                ' No links are collected in this mode, so pages crawled in it add
                                ' no new addresses to the queue.
                                Case C_Mode.Page_Restricted

                            End Select


                        Catch ex As Exception

                        End Try

                    End If

                End If

            Next

        Catch ex As Exception

        End Try

    End Function


    ''' <summary>
    ''' Fills sImageLinks with one entry per matched tag, taking each attribute's value by its
    ''' position in attributes. Index 0 is resolved as the source, index 1 is stored as Title and
    ''' index 2 as Alt; Crawl passes src, title and alt in that order. ReDim takes an upper bound,
    ''' so the array holds the match count plus one entries and the last one stays empty. An error
    ''' on one attribute is logged and skipped. Any other error is logged and the array keeps what
    ''' was already filled.
    ''' </summary>
    Private Function GetImageLinks(ByVal pageUri As System.Uri, ByVal pageBody As String, ByVal tag As String, ByVal attributes() As String, ByRef sImageLinks() As ImageLink)


        Dim patternMatchesTheHrefAttributeSubstringOnly() As String

        Dim numAtt As Integer
        ' With no tags, the array keeps this single empty entry, so callers always get at least
        ' one element.
        ReDim Preserve sImageLinks(0)

        Try
            Dim patternMatchesTheEntireTag As String = String.Format("< *{0} +[^<>]*>", tag)

            ' patternMatchesTheHrefAttributeSubstringOnly.  We want to isolate the
            ' URL of the link. Since the <A> might contain a class, title
            ' stmt, etc, we can't just look for the href= part.  We have to locate the tag 
            ' as a string first, then search within that for the href.

            For numAtt = 0 To attributes.Length - 1
                ReDim Preserve patternMatchesTheHrefAttributeSubstringOnly(numAtt)
                ' This pattern also accepts a double-quoted or single-quoted value that contains
                ' spaces, so a value such as title="red car" is kept whole as red car.
                patternMatchesTheHrefAttributeSubstringOnly(numAtt) = String.Format("{0} *= *(""[^""]*""|'[^']*'|[^ >]*)", attributes(numAtt))
            Next

            Dim singleMatch() As Match
            Dim matchesFromPageBody As MatchCollection
            Dim u As String

            ' Strip out carriage returns, tabs, etc.
            pageBody = Regex.Replace(pageBody, "(\n|\r|\t)", " ")

            matchesFromPageBody = Regex.Matches(LCase(pageBody), patternMatchesTheEntireTag, RegexOptions.IgnoreCase)

            Dim singleMatchFromPageBody As Match
            Dim counter As Integer = 0
            ' ReDim without Preserve clears the earlier entry. The counter below indexes this
            ' array in step with the tag matches.
            ReDim sImageLinks(matchesFromPageBody.Count)
            For Each singleMatchFromPageBody In matchesFromPageBody
                If singleMatchFromPageBody.Groups(0).Success Then
                    Dim tagFromPageBody As String = singleMatchFromPageBody.Groups(0).Captures(0).ToString()
                    For numAtt = 0 To patternMatchesTheHrefAttributeSubstringOnly.Length - 1
                        ' Resized for each attribute, so only the current match is kept. It is
                        ' read only within this pass.
                        ReDim singleMatch(numAtt)
                        singleMatch(numAtt) = Regex.Match(tagFromPageBody, patternMatchesTheHrefAttributeSubstringOnly(numAtt), System.Text.RegularExpressions.RegexOptions.IgnoreCase)

                        If singleMatch(numAtt).Groups(0).Success Then
                            u = singleMatch(numAtt).Groups(0).Captures(0).ToString()
                            u = Regex.Replace(u, "'", "")
                            u = Regex.Replace(u, ControlChars.Quote, "")
                            ' Drops the attribute name and the equals sign. Example:
                            ' src='/img/a.png' becomes src=/img/a.png, then /img/a.png.
                            u = u.Substring(attributes(numAtt).Length + 1)

                            Try

                                ' Only the first attribute is treated as an address. Title and Alt
                                ' are kept as written, apart from quote removal and lowercasing.
                                If numAtt = 0 Then
                                    'Format URL to be consistant 
                                    Dim relativeUrl As New System.Uri(pageUri, u)
                                    u = relativeUrl.AbsoluteUri

                                    Select Case Me.CrawlerMode


                                        Case C_Mode.Freewill
                                            If InStr(LCase(u), "mailto:", CompareMethod.Text) = 0 Then
                                                If InStr(LCase(u), "#", CompareMethod.Text) = 0 Then

                                                    If InStr(LCase(u), "javascript", CompareMethod.Text) = 0 Then
                                                        ' HTML-encoded ampersands are decoded so that the
                                                        ' stored source matches the real address.
                                                        sImageLinks(counter).Src = LCase(u).Replace("&amp;", "&")

                                                    End If
                                                End If
                                            End If
                                        Case C_Mode.Site_Restricted


                                            Dim Site As String

                                            For Each Site In Me.Session.SiteList
                                                Dim tUri As Uri = New Uri(u)
                                                Dim PUri As Uri = New Uri(Site)
                                                ' Uses the same substring host test as GetPageLinks,
                                                ' and CompareMethod.Text makes it ignore case even
                                                ' though only one side is lowercased. Src is set
                                                ' when any site matches; a later match writes the
                                                ' same value again.
                                                If InStr(LCase(tUri.Host), PUri.Host, CompareMethod.Text) > 0 Then

                                                    If InStr(LCase(u), "mailto:", CompareMethod.Text) = 0 Then
                                                        If InStr(LCase(u), "#", CompareMethod.Text) = 0 Then

                                                            If InStr(LCase(u), "javascript", CompareMethod.Text) = 0 Then

                                                                sImageLinks(counter).Src = LCase(u).Replace("&amp;", "&")
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Next


                                        ' Sources are left empty in this mode, but Title and Alt
                                        ' are still filled.
                                        Case C_Mode.Page_Restricted


                                    End Select

                                End If
                                If numAtt = 1 Then
                                    sImageLinks(counter).Title = u
                                End If
                                If numAtt = 2 Then
                                    sImageLinks(counter).Alt = u
                                End If

                            Catch ex As Exception
                                ELog.AddError(ex, "None Provided")
                            End Try

                        End If
                    Next


                End If
                ' The counter advances for every tag, including tags whose attributes were not
                ' found, so each entry lines up with its tag.
                counter += 1

            Next

        Catch ex As Exception
            ELog.AddError(ex, "None Provided")
            Exit Function
        End Try


    End Function

    ''' <summary>
    ''' Replaces links with a new collection and fills it with the address of every mailto: link in
    ''' the given attribute of the given tag, lowercased and with mailto: removed. Duplicates on a
    ''' page are kept. As in GetPageLinks, the value is cut at the first space and errors are
    ''' swallowed.
    ''' </summary>
    Private Function GetPageEmailAddresses(ByVal pageUri As System.Uri, ByVal pageBody As String, ByVal tag As String, ByVal attribute As String, ByRef links As Collection)

        Try
            links = Nothing
            links = New Collection

            Dim patternMatchesTheEntireTag As String = String.Format("< *{0} +[^<>]*>", tag)

            ' patternMatchesTheHrefAttributeSubstringOnly.  We want to isolate the
            ' URL of the link. Since the <A> might contain a class, title
            ' stmt, etc, we can't just look for the href= part.  We have to locate the tag 
            ' as a string first, then search within that for the href.
            Dim patternMatchesTheHrefAttributeSubstringOnly As String = String.Format("{0} *= *([^ >])*", attribute)

            Dim matchesFromPageBody As MatchCollection

            ' Strip out carriage returns, tabs, etc.
            pageBody = Regex.Replace(pageBody, "(\n|\r|\t)", " ")

            matchesFromPageBody = Regex.Matches(LCase(pageBody), patternMatchesTheEntireTag, RegexOptions.IgnoreCase)

            Dim singleMatchFromPageBody As Match

            For Each singleMatchFromPageBody In matchesFromPageBody
                If singleMatchFromPageBody.Groups(0).Success Then
                    Dim tagFromPageBody As String = singleMatchFromPageBody.Groups(0).Captures(0).ToString()
                    Dim hrefFromTag As Match = Regex.Match(tagFromPageBody, patternMatchesTheHrefAttributeSubstringOnly, System.Text.RegularExpressions.RegexOptions.IgnoreCase)


                    If hrefFromTag.Groups(0).Success Then
                        Dim u As String = hrefFromTag.Groups(0).Captures(0).ToString()

                        u = Regex.Replace(u, "'", "")
                        u = Regex.Replace(u, ControlChars.Quote, "")
                        u = u.Substring(attribute.Length + 1)

                        Try
                            'Format URL to be consistant 
                            Dim relativeUrl As New System.Uri(pageUri, u)
                            u = relativeUrl.AbsoluteUri

                            If InStr(LCase(u), "mailto:", CompareMethod.Text) <> 0 Then

                                links.Add(LCase(u).Replace("mailto:", ""), Nothing, Nothing, Nothing)
                            End If

                        Catch ex As Exception

                        End Try
                    End If

                End If

            Next

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Strips script blocks, style blocks and HTML comments from the page, then removes line
    ''' breaks, tabs and runs of three spaces. Each block found is cut out as an exact string, and
    ''' every identical copy of it is removed at once. An empty page gives Nothing. An error is
    ''' logged and gives an empty string.
    ''' </summary>
    Private Function RemovePageScripts(ByVal PageText As String) As String


        If PageText = "" Then Exit Function

        Dim o_Str As String
        Dim o_end As String
        Dim i_pos1 As Long
        Dim i_pos2 As Long
        Dim i_pos3 As Long

        'open script
        o_Str = "<SCRIPT"

        'Close script
        o_end = "</SCRIPT"
        i_pos1 = 1
        i_pos2 = 1
        i_pos3 = 1


        Try


            ' i_pos1 starts at 1 only so the loop is entered. Each pass searches from the start of
            ' the text again, because the block just removed is gone.
            Do While i_pos1 <> 0

                ' CompareMethod.Text makes "<SCRIPT" also match <script> and <Script>.
                i_pos1 = InStr(PageText, o_Str, CompareMethod.Text)

                If i_pos1 = 0 Then

                Else
                    i_pos2 = InStr(i_pos1 + 1, PageText, o_end, CompareMethod.Text)

                    ' An opening tag with no closing tag after it ends the scan, and any later
                    ' blocks stay in the text.
                    If i_pos2 = 0 Then
                        'no closing tag, nothing more can be removed
                        Exit Do
                    Else
                        ' Example: in a<script>x</script>b, the opener is at 2, the closer at 11
                        ' and its ">" at 19, so Mid takes 18 characters from position 2. That is
                        ' the whole block, leaving ab.
                        i_pos3 = InStr(i_pos2 + 1, PageText, ">", CompareMethod.Text)
                        Dim l_length As Long = i_pos3 - i_pos1
                        Dim tmp_str As String = Mid(PageText, i_pos1, l_length + 1)
                        ' String.Replace compares exactly, and tmp_str was copied from the text
                        ' itself, so it matches its own copies.
                        PageText = PageText.Replace(tmp_str, "")

                    End If
                End If

            Loop

            ' The positions are reset so that the style loop is entered.
            i_pos1 = 1
            i_pos2 = 1

            'Open STYLE tag
            o_Str = "<STYLE"

            'Close STYLE tag
            o_end = "</STYLE"


            Do While i_pos1 <> 0

                i_pos1 = InStr(PageText, o_Str, CompareMethod.Text)

                If i_pos1 = 0 Then

                Else
                    i_pos2 = InStr(i_pos1 + 1, PageText, o_end, CompareMethod.Text)

                    If i_pos2 = 0 Then
                        'no closing tag, nothing more can be removed
                        Exit Do
                    Else
                        i_pos3 = InStr(i_pos2 + 1, PageText, ">", CompareMethod.Text)
                        Dim l_length As Long = i_pos3 - i_pos1
                        Dim tmp_str As String = Mid(PageText, i_pos1, l_length + 1)
                        PageText = PageText.Replace(tmp_str, "")

                    End If
                End If

            Loop

            i_pos1 = 1
            i_pos2 = 1
            'open comment tag
            o_Str = "<!--"

            'Close comment tag
            o_end = "-->"
            Do While i_pos1 <> 0

                i_pos1 = InStr(PageText, o_Str, CompareMethod.Text)

                If i_pos1 = 0 Then

                Else
                    i_pos2 = InStr(i_pos1 + 1, PageText, o_end, CompareMethod.Text)

                    Dim l_length As Long = i_pos2 - i_pos1
                    ' No ">" search follows the closer here, so the extra 3 characters cover -->.
                    ' Example: in x<!--c-->y, the opener is at 2 and --> at 7, so Mid takes 5 + 3
                    ' = 8 characters from 2, <!--c-->, leaving xy.
                    Dim tmp_str As String = Mid(PageText, i_pos1, l_length + 3)
                    PageText = PageText.Replace(tmp_str, "")

                End If

            Loop

            PageText = PageText.Replace(vbCrLf, "")
            PageText = PageText.Replace(vbCr, "")
            ' Only exact runs of three spaces are removed, so a run of four leaves one space.
            PageText = PageText.Replace("   ", "")
            PageText = PageText.Replace(vbTab, "")
        Catch ex As System.Exception
            ELog.AddError(ex, "None Provided")
            Return ""
        End Try

        Return PageText
    End Function

    ''' <summary>
    ''' Removes every "&lt;...&gt;" tag from the text, then drops line breaks, tabs and double
    ''' spaces and turns &amp;nbsp; into a space. Each tag text found is removed, with all its
    ''' identical copies, in one Replace. An empty input gives Nothing. A "&lt;" with no "&gt;"
    ''' after it makes the extraction throw, and the catch logs it and returns an empty string.
    ''' </summary>
    Private Function RemoveHTMLTags(ByVal PageText As String) As String
        Dim o_Str As String
        Dim o_end As String
        Dim i_pos1 As Long
        Dim i_pos2 As Long
        Dim i_pos3 As Long

        If PageText = "" Then Exit Function

        'HTML open tag
        o_Str = "<"

        'HTML close tag
        o_end = ">"
        i_pos1 = 1
        i_pos2 = 1
        i_pos3 = 1

        Try


            Do While i_pos1 <> 0

                i_pos1 = InStr(PageText, o_Str, CompareMethod.Text)

                If i_pos1 = 0 Then

                Else
                    i_pos2 = InStr(i_pos1 + 1, PageText, o_end, CompareMethod.Text)


                    Dim l_length As Long = i_pos2 - i_pos1
                    ' Example: in <b>hi</b>, the first pass removes <b>, the next pass finds </b>
                    ' at 3 and removes it, leaving hi.
                    Dim tmp_str As String = Mid(PageText, i_pos1, l_length + 1)


                    PageText = PageText.Replace(tmp_str, "")

                End If

            Loop


            PageText = PageText.Replace(vbCrLf, "")
            PageText = PageText.Replace(vbCr, "")
            PageText = PageText.Replace(vbLf, "")
            ' Double spaces are removed in pairs, so a run of three spaces becomes one and a run
            ' of two becomes none.
            PageText = PageText.Replace("  ", "")
            PageText = PageText.Replace(vbTab, "")
            ' This runs after the space removal, so the spaces made from &nbsp; are kept.
            PageText = PageText.Replace("&nbsp;", " ")

            Return PageText

        Catch ex As System.Exception
            ELog.AddError(ex, "None Provided")
            Return ""
        End Try

    End Function


    ''' <summary>
    ''' The crawl loop. Settings are copied from Session into the queue and data services and the
    ''' per-session statistics are created. Then addresses are taken from the queue until it returns
    ''' "Empty" or a stop is requested. Each address is fetched and its links are sent back to the
    ''' queue. The keyword rules decide whether the page is kept, and the collection mode decides
    ''' what is stored. Finished and IsStopped are set at the end.
    ''' </summary>
    Public Sub Crawl()

        ' GetImageLinks fills this in the image collection modes, and it is reused for each page.
        Dim ImageLinks() As ImageLink

        Dim pageUri As Uri
        Dim m_DLSize As Long

        'initilize the Image link array
        Dim ImgAttributes(2) As String
        ' The order matters: GetImageLinks resolves only index 0 as an address and stores index 1
        ' as Title and index 2 as Alt.
        ImgAttributes(0) = "src"
        ImgAttributes(1) = "title"
        ImgAttributes(2) = "alt"


        ' fReturn means the page passed the required keywords, and IsInBanList means it holds a
        ' banned keyword. Both are declared outside the loop and set again on each page before
        ' they are read.
        Dim fReturn As Boolean
        Dim IsInBanList As Boolean
        Dim lReturn As Long
        ' A single URL column buffers the page's links for the host grouping below. It is cleared
        ' after each page.
        Dim dTable As New Data.DataTable
        ' Holds the current batch of links handed to qs.Add.
        Dim vLinks As New Collection

        IsStopped = False

        Me.Status = "Sleeping"

        dTable.Columns.Add("URL", GetType(String))

        Dim gLinks As New Collection
        Dim aEmails As New Microsoft.VisualBasic.Collection

        ' The mode is copied once per Crawl call, so a change to Session.CrawlerMode during a
        ' crawl takes effect only on the next call.
        Me.CrawlerMode = Me.Session.CrawlerMode

        ' The queue receives the session, the modes, the site list and the session name as its
        ' working directory, all before the first qs.GetURL below.
        qs.CurSession = Me.Session

        qs.FreeWillMode = Me.Session.FreewillMode
        DS.DatabaseSettings = Me.Session.DataService

        qs.Mode = Me.Session.CrawlerMode

        qs.WorkingDirectory = Me.Session.Name

        qs.SiteList = Me.Session.SiteList

        ' The shared statistics are keyed by session name. Each counter is created at zero the
        ' first time a session crawls, so the increments below find an entry.
        If Not GStats.SessionPageCount.Contains(Me.Session.Name) Then
            GStats.SessionPageCount.Add(Me.Session.Name, 0)
        End If
        If Not GStats.DiscardCount.Contains(Me.Session.Name) Then
            GStats.DiscardCount.Add(Me.Session.Name, 0)
        End If
        If Not GStats.UrlMissCount.Contains(Me.Session.Name) Then
            GStats.UrlMissCount.Add(Me.Session.Name, 0)
        End If
        ' Counts how many crawlers run a session. A reset crawler that restarts does not add to
        ' the count again.
        If Not SessionInstanceCount.Contains(Me.Session.Name) Then
            SessionInstanceCount.Add(Session.Name, 1)
        Else
            If Me.Reset = True Then
            Else
                SessionInstanceCount(Session.Name) += 1
            End If
        End If


        ' The SQL setup runs only for an MSSQL provider, and only after the data service has
        ' received the session's settings.
        If DS.DatabaseSettings.DataServiceProvider = Database_Settings.enum_DataBaseType.MSSQL Then
            DS.InitSQL()
        End If

        ' The queue signals its end with the text "Empty", not with Nothing or an empty string.
        Dim sUrl As String = qs.GetURL
        Do Until sUrl = "Empty"
            ' With no required keywords every page passes, and with no banned keywords none is
            ' banned. When the lists are not empty, the flags are set after the links are queued.
            If Me.Session.KeywordMust.Count = 0 Then
                fReturn = True
            End If

            If Me.Session.KeywordNot.Count = 0 Then

                IsInBanList = False
            End If


            'Check for a stop request
            If STOPFLAG = True Then
                ' Leaving here skips the rest of the loop, but Status, IsStopped and Finished are
                ' still set after it.
                Exit Do
            End If

            ' Start tick for this address. Its difference from the tick after the next qs.GetURL
            ' is raised through TicksChanged, so it includes the wait, the download and storage.
            Dim idxTicksEnd As Long = Now.Ticks
            Dim indData As DataService.DSIndexInfo
            indData = New DataService.DSIndexInfo

            ' A separate record for images, so image paths and titles do not overwrite the page's
            ' own fields. It is reused for every image.
            Dim fullindData As DataService.DSIndexInfo
            fullindData = New DataService.DSIndexInfo
            Me.Status = "Sleeping"
            Dim startidx As System.DateTime = Now
            Dim elapsed As TimeSpan

            ' Busy wait: the thread spins until ThreadTimeoutInterval milliseconds have passed
            ' before each address. Example: a setting of 1000 waits about one second.
            Do
                elapsed = Now.Subtract(startidx)
            Loop Until elapsed.TotalMilliseconds > COptions.ThreadTimeoutInterval

            RaiseEvent StatusTextChanged()


            RaiseEvent Peace()
            Me.Status = "Exploring " + (sUrl)

            RaiseEvent StatusTextChanged()

            ' An address that CheckEXT rejects is not downloaded, so Content stays empty and the
            ' address is counted as a miss below.
            If CheckEXT(sUrl) = C_URL_Valid_Type.OK Then


                'get page text
                indData.Content = Me.GetURL(sUrl, pageUri, m_DLSize)


            End If

            RaiseEvent StatusTextChanged()



            Me.Status = "Filtering Page"
            RaiseEvent StatusTextChanged()

            ' Every address taken from the queue is counted here, whether or not it produced
            ' content.
            GStats.SessionPageCount(Session.Name) += 1


            ' An empty download, from an error, a rejected address or an empty response, goes
            ' straight to fetching the next address, so nothing is stored and no links are queued.
            If Not indData.Content = "" Then


                'If not a binary file
                w_Count += 1
            Else
                'If a binary file
                w_MissCount += 1

                GStats.UrlMissCount(Session.Name) += 1

                GoTo NextItemLoopAquire

            End If
            'Get timestamp
            indData.IndexDate = Now.ToShortDateString

            'get page title
            indData.Title = Tools.GetTitle(indData.Content)


            'check if it's blank
            If indData.Title = "N/A" Then
                'create a title
                indData.Title = sUrl
            End If

            ' The stored path is the address as queued, not the final address after a redirect.
            indData.Path = sUrl


            'Scan page for keywords
            indData.Keywords = GetKeywords(indData.Content)
            ' GetKeywords returns Nothing when it caught an error.
            If IsNothing(indData.Keywords) Then indData.Keywords = "N/A"

            ' A fresh collection for each page, so the duplicate check in GetPageLinks covers only
            ' this page's links.
            gLinks = Nothing
            gLinks = New Collection
            Dim lString As String

            ' LinkFilter maps a tag name to the attribute that holds its address. Each entry scans
            ' the page again and adds to the same collection.
            For Each lString In COptions.LinkFilter.Keys
                GetPageLinks(pageUri, indData.Content, lString, COptions.LinkFilter(lString).ToString, gLinks)
            Next


            'Export links to db

            Dim bLink As Object
            For Each bLink In gLinks
                Dim dRow As Data.DataRow

                'create a new row as usual
                dRow = dTable.NewRow()

                'modify the row
                dRow.Item("URL") = bLink

                'add the row to the table
                dTable.Rows.Add(dRow)

            Next

            dTable.Select("", "URL ASC")


            Dim LinkUri As Uri

            Dim lastHost As String
            Dim dRaw As Data.DataRow
            ' Links are gathered into vLinks while consecutive rows share a host, and the batch is
            ' sent to the queue when the host changes. The row that changes the host is added
            ' before the test, so it goes out with the earlier batch. Example: rows a/1, a/2 and
            ' b/1 send one batch of all three when b/1 is reached, leaving nothing for the final
            ' send.
            For Each dRaw In dTable.Rows
                ' An address that fails to parse is skipped. An empty one keeps the previous
                ' LinkUri.
                If dRaw("URL") <> "" Then
                    Try
                        LinkUri = New Uri(dRaw("URL"))
                    Catch ex As Exception
                        Continue For
                    End Try
                End If

                ' The first usable row sets the host, so it is not treated as a change.
                If lastHost = "" Then
                    lastHost = LinkUri.Host
                End If

                vLinks.Add(dRaw("URL"), Nothing, Nothing)


                ' Under Option Compare Text this host comparison ignores case.
                If lastHost = LinkUri.Host Then
                Else
                    'export the site list to the queue data
                    Dim p As Long = 0
                    'Add link
                    Do

                        If vLinks.Count = 1 Then
                            Me.Status = "Adding " & (vLinks(1).ToString) & " to the website address queue."
                        Else
                            Me.Status = "Adding " & (vLinks.Count) & " website addresses to the website address queue."
                        End If
                        RaiseEvent StatusTextChanged()

                        lReturn = qs.Add(vLinks)
                        ' p counts the attempts. On the third, Continue For moves to the next row
                        ' whatever qs.Add returned, without clearing vLinks or updating lastHost,
                        ' so those links stay in the batch for the next send.
                        p += 1
                        If p = 3 Then
                            Continue For
                        Else
                            '1 = successful add to database
                            If lReturn = 1 Then
                                Exit Do
                            Else
                                Me.Status = "Retry........"
                                RaiseEvent StatusTextChanged()
                            End If
                        End If
                    Loop
                    vLinks = Nothing
                    vLinks = New Microsoft.VisualBasic.Collection
                End If
                lastHost = LinkUri.Host
            Next
            ' The last host group of the page is sent here, as the walk above sends a group only
            ' when the host changes.
            If vLinks.Count > 0 Then
                qs.Add(vLinks)
                vLinks = New Microsoft.VisualBasic.Collection
            End If
            ' Clear drops the rows so the next page starts with an empty table; the column stays.
            dTable.Clear()


            ' The required-keyword check starts as failed and the banned-keyword check as clear. A
            ' single match in the page's raw HTML changes each one.
            If Me.Session.KeywordMust.Count > 0 Then
                fReturn = False
            End If
            If Me.Session.KeywordNot.Count > 0 Then
                IsInBanList = False
            End If
            Dim lstr As String

            ' Any one required keyword is enough. Matching runs on the whole HTML, so text inside
            ' tags and scripts counts too.
            For Each lstr In Me.Session.KeywordMust
                If lstr <> "" Then
                    If InStr(LCase(indData.Content), LCase(lstr), CompareMethod.Text) > 0 Then
                        fReturn = True
                        Exit For
                    End If
                End If
            Next

            For Each lstr In Me.Session.KeywordNot
                If lstr <> "" Then
                    If InStr(LCase(indData.Content), LCase(lstr), CompareMethod.Text) > 0 Then
                        IsInBanList = True
                        Exit For
                    End If
                End If
            Next


            ' A page that lacks a required keyword, or holds a banned one, is discarded and
            ' counted in DiscardCount and in the session's discard statistic. Its links were
            ' already queued above, so discarded pages still feed the crawl.
            If fReturn = False Then
                Me.DiscardCount += 1

                GStats.DiscardCount(Session.Name) += 1

            Else
                If IsInBanList = True Then
                    'check if it's on the ban-list

                    Me.DiscardCount += 1

                    GStats.DiscardCount(Session.Name) += 1
                Else

                    ' The collection mode decides what is stored. The Full modes store the page
                    ' with AddFull and the Light modes with AddLight.
                    Select Case DS.DatabaseSettings.DataCollectionMode


                        Case Database_Settings.enum_DataCollectionMode.Email_Addresses_Only
                            Me.Status = "Storing E-Mail Addresses..."
                            RaiseEvent StatusTextChanged()

                            ' GetPageEmailAddresses replaces aEmails, so it holds only this page's
                            ' addresses.
                            GetPageEmailAddresses(pageUri, indData.Content, "a", "href", aEmails)
                            Dim EmailString As String
                            For Each EmailString In aEmails
                                ' The same record is sent once per address, with only EmailAddress
                                ' changed each time.
                                indData.EmailAddress = EmailString
                                DS.AddEmail(indData)
                            Next


                        Case Database_Settings.enum_DataCollectionMode.Full_Text_Images
                            GetImageLinks(pageUri, indData.Content, "img", ImgAttributes, ImageLinks)
                            Status = "Storing Images..."
                            RaiseEvent StatusTextChanged()
                            Dim Count As Integer
                            ' The loop covers every entry, including the trailing empty one and
                            ' any entry whose Src the crawl mode left empty.
                            For Count = 0 To ImageLinks.Length - 1
                                fullindData.Path = ImageLinks(Count).Src
                                ' Title is used when present. Otherwise Alt is used.
                                If ImageLinks(Count).Title <> "" Then

                                    fullindData.Title = ImageLinks(Count).Title
                                Else
                                    fullindData.Title = ImageLinks(Count).Alt

                                End If
                                DS.AddImage(fullindData)

                            Next
                            ' Script and tag removal run only after images and addresses are
                            ' extracted, because they delete the tags those extractors read.
                            If Session.RemoveScripts = True Then
                                indData.Content = RemovePageScripts(indData.Content)
                            End If
                            If Session.RemoveHtmlTags = True Then
                                indData.Content = RemoveHTMLTags(indData.Content)
                            End If
                            Status = "Storing Page..."
                            RaiseEvent StatusTextChanged()
                            DS.AddFull(indData)


                        ' Same steps as the full-text image mode, with the mailto addresses stored
                        ' between the images and the page.
                        Case Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses
                            'get page images
                            GetImageLinks(pageUri, indData.Content, "img", ImgAttributes, ImageLinks)
                            Status = "Storing Images..."
                            RaiseEvent StatusTextChanged()

                            Dim Count As Integer
                            For Count = 0 To ImageLinks.Length - 1
                                fullindData.Path = ImageLinks(Count).Src
                                If ImageLinks(Count).Title <> "" Then

                                    fullindData.Title = ImageLinks(Count).Title
                                Else
                                    fullindData.Title = ImageLinks(Count).Alt

                                End If
                                DS.AddImage(fullindData)

                            Next
                            GetPageEmailAddresses(pageUri, indData.Content, "a", "href", aEmails)
                            Dim EmailString As String
                            Status = "Storing E-Mail Addresses..."
                            RaiseEvent StatusTextChanged()
                            For Each EmailString In aEmails
                                indData.EmailAddress = EmailString
                                DS.AddEmail(indData)
                            Next
                            If Session.RemoveScripts = True Then
                                indData.Content = RemovePageScripts(indData.Content)
                            End If
                            If Session.RemoveHtmlTags = True Then
                                indData.Content = RemoveHTMLTags(indData.Content)
                            End If
                            Status = "Storing Page..."
                            RaiseEvent StatusTextChanged()
                            DS.AddFull(indData)

                        ' Only the page text is stored. No images or addresses are extracted.
                        Case Database_Settings.enum_DataCollectionMode.Full_Text_Only
                            If Session.RemoveScripts = True Then
                                indData.Content = RemovePageScripts(indData.Content)
                            End If
                            If Session.RemoveHtmlTags = True Then
                                indData.Content = RemoveHTMLTags(indData.Content)
                            End If
                            Status = "Storing Page..."
                            RaiseEvent StatusTextChanged()
                            DS.AddFull(indData)

                        ' Only images are stored, not the page text.
                        Case Database_Settings.enum_DataCollectionMode.Images_Only
                            'get page images
                            GetImageLinks(pageUri, indData.Content, "img", ImgAttributes, ImageLinks)
                            Status = "Storing Images..."
                            RaiseEvent StatusTextChanged()

                            Dim Count As Integer
                            For Count = 0 To ImageLinks.Length - 1
                                fullindData.Path = ImageLinks(Count).Src
                                If ImageLinks(Count).Title <> "" Then

                                    fullindData.Title = ImageLinks(Count).Title
                                Else
                                    fullindData.Title = ImageLinks(Count).Alt

                                End If
                                DS.AddImage(fullindData)

                            Next

                        ' Same as the full-text image mode, but the page goes to AddLight.
                        Case Database_Settings.enum_DataCollectionMode.Light_Text_Images


                            'get page images
                            GetImageLinks(pageUri, indData.Content, "img", ImgAttributes, ImageLinks)
                            Status = "Storing Images..."
                            RaiseEvent StatusTextChanged()

                            Dim Count As Integer
                            For Count = 0 To ImageLinks.Length - 1
                                fullindData.Path = ImageLinks(Count).Src
                                If ImageLinks(Count).Title <> "" Then

                                    fullindData.Title = ImageLinks(Count).Title
                                Else
                                    fullindData.Title = ImageLinks(Count).Alt

                                End If
                                DS.AddImage(fullindData)

                            Next


                            If Session.RemoveScripts = True Then
                                indData.Content = RemovePageScripts(indData.Content)
                            End If
                            If Session.RemoveHtmlTags = True Then
                                indData.Content = RemoveHTMLTags(indData.Content)
                            End If
                            Status = "Storing Page..."
                            RaiseEvent StatusTextChanged()
                            DS.AddLight(indData)

                        ' Same as the full-text image and email mode, but the page goes to
                        ' AddLight.
                        Case Database_Settings.enum_DataCollectionMode.Light_Text_Images_Email_Addresses
                            GetImageLinks(pageUri, indData.Content, "img", ImgAttributes, ImageLinks)
                            Status = "Storing Images..."
                            RaiseEvent StatusTextChanged()

                            Dim Count As Integer
                            For Count = 0 To ImageLinks.Length - 1
                                fullindData.Path = ImageLinks(Count).Src
                                If ImageLinks(Count).Title <> "" Then

                                    fullindData.Title = ImageLinks(Count).Title
                                Else
                                    fullindData.Title = ImageLinks(Count).Alt

                                End If
                                DS.AddImage(fullindData)

                            Next


                            Status = "Storing E-Mail Addresses..."
                            RaiseEvent StatusTextChanged()

                            GetPageEmailAddresses(pageUri, indData.Content, "a", "href", aEmails)
                            Dim EmailString As String
                            For Each EmailString In aEmails
                                indData.EmailAddress = EmailString
                                DS.AddEmail(indData)
                            Next


                            If Session.RemoveScripts = True Then
                                indData.Content = RemovePageScripts(indData.Content)
                            End If
                            If Session.RemoveHtmlTags = True Then
                                indData.Content = RemoveHTMLTags(indData.Content)
                            End If
                            Status = "Storing Page..."
                            RaiseEvent StatusTextChanged()

                            DS.AddLight(indData)

                        ' Same as the full-text-only mode, but the page goes to AddLight.
                        Case Database_Settings.enum_DataCollectionMode.Light_Text_Only

                            If Session.RemoveScripts = True Then
                                indData.Content = RemovePageScripts(indData.Content)

                            End If
                            If Session.RemoveHtmlTags = True Then
                                indData.Content = RemoveHTMLTags(indData.Content)

                            End If
                            Status = "Storing Page..."
                            RaiseEvent StatusTextChanged()
                            DS.AddLight(indData)

                    End Select

                End If
            End If
' Misses jump here, so every address ends with the next queue read and a TicksChanged event.
NextItemLoopAquire:

            Status = "Getting Next"
            RaiseEvent StatusTextChanged()

            ' The loop head tests the new address against "Empty" before it checks the stop flag.
            sUrl = qs.GetURL


            ' Example: 2.5 seconds between the start tick and here is reported as 25,000,000,
            ' since one tick is 100 nanoseconds.
            Dim idxTicksFinish As Long = Now.Ticks
            RaiseEvent TicksChanged(idxTicksFinish - idxTicksEnd)

        Loop

        Status = "Done"
        RaiseEvent StatusTextChanged()

        ' Both flags are set whether the loop ended on an empty queue or on a stop.
        IsStopped = True
        Finished = True


    End Sub

    ''' <summary>
    ''' Asks Crawl to stop. The current address is finished first, and Crawl sees the flag the next
    ''' time its loop starts.
    ''' </summary>
    Public Function StopCrawl()
        STOPFLAG = True
    End Function
    ''' <summary>
    ''' Prepares a stopped instance to crawl again. It clears the stop flag and Finished, and sets
    ''' Reset so the next Crawl does not count this instance again in SessionInstanceCount. Crawl
    ''' sets IsStopped back to False itself.
    ''' </summary>
    Public Function RESETFLAG()
        STOPFLAG = False
        Finished = False
        Reset = True
    End Function

    Private Sub Crawler_Peace() Handles Me.Peace

    End Sub

    Private Sub Crawler_TicksChanged(ByVal Ticks As Long) Handles Me.TicksChanged

    End Sub

    ''' <summary>
    ''' What CheckEXT must return for an address to be downloaded or queued.
    ''' </summary>
    Public Enum C_URL_Valid_Type
        OK = FileType.WebPage
    End Enum
    ''' <summary>
    ''' The crawl scope. Freewill follows links to any host, Site_Restricted only to hosts that
    ''' match Session.SiteList, and Page_Restricted queues no new links.
    ''' </summary>
    Public Enum C_Mode
        Freewill = 0
        Site_Restricted = 1
        Page_Restricted = 2
    End Enum
End Class
