' Records pages, images and e-mail addresses for a selected session as numbered XML files named
' from the session value plus _SEARCH_n.XML, _IMAGES_n.XML or _EMAIL_n.XML. New entries go into
' the first numbered file still below MaxFileSize bytes, and a new file is started once all of
' them reach it. Setting SessionName must come first: it picks the session and recounts its
' existing files, and every Add method then works on SelectedSession. Each kind of file has its
' own busy flag, spun on until Idle, and its own hit counter keyed by session. The Open helpers
' load a numbered file or create it with an empty root. The two OLD methods edit documents held in
' hashtables instead of files.
Option Compare Text
Option Strict Off
Imports System.Xml

Public Class XmlDataService
    ''' <summary>
    ''' Size limit in bytes, compared with FileLen; a file of exactly 5,000,000 bytes already counts
    ''' as full and gets no further appends. Being public, callers may change it between calls.
    ''' </summary>
    Public MaxFileSize As Long = 5000000
    ''' <summary>
    ''' Only Idle and Writing are ever assigned to the three state fields in the code here.
    ''' </summary>
    Private Enum ServState
        Writing
        Reading
        Saving
        Loading
        Idle
    End Enum
    ''' <summary>
    ''' Busy flags, one per kind of file: IState for image files, SState for search files and EState
    ''' for e-mail files. Each Add method spins until its flag is Idle, sets Writing, and puts Idle
    ''' back on every exit path it takes.
    ''' </summary>
    Private IState As ServState = ServState.Idle
    Private SState As ServState = ServState.Idle
    Private EState As ServState = ServState.Idle
    ''' <summary>
    ''' Session values passed to SessionName, each added once; the match test follows Option Compare
    ''' Text.
    ''' </summary>
    Private OpenSessions As New Collection
    Private SelectedSession As String
    ''' <summary>
    ''' DocumentIndex is the number of the search file last examined or chosen for saving.
    ''' DocumentCount is the highest file number, not the number of files: files _0, _1 and _2 give
    ''' 2.
    ''' </summary>
    Private DocumentIndex As Long = 0
    Private DocumentCount As Long = 0

    ''' <summary>
    ''' Image-file equivalents of DocumentIndex and DocumentCount.
    ''' </summary>
    Private ImgDocumentIndex As Long = 0
    Private ImgDocumentCount As Long = 0
    ''' <summary>
    ''' E-mail-file equivalents of DocumentIndex and DocumentCount.
    ''' </summary>
    Private EmDocumentIndex As Long = 0
    Private EmDocumentCount As Long = 0

    ''' <summary>
    ''' Keyed by session name. AddImageOLD and AddEmailOLD read the image and e-mail document and
    ''' root element from these tables and store them back.
    ''' </summary>
    Private XmlSearchDocs As New Hashtable
    Private XmlImageDocs As New Hashtable
    Private XmlEmailDocs As New Hashtable
    Private XmlSearchElements As New Hashtable
    Private XmlImageElements As New Hashtable
    Private XmlEmailElements As New Hashtable

    Public Sub New()
        IState = ServState.Idle
        SState = ServState.Idle
        EState = ServState.Idle
    End Sub

    ''' <summary>
    ''' Write-only and typed Object, so the value is concatenated straight into the file patterns
    ''' and later file names.
    ''' </summary>
    Public WriteOnly Property SessionName() As Object

        Set(ByVal value As Object)
            ' The scan runs over every stored session and does not stop at the first match.
            Dim found As Boolean = False
            For Each session As String In OpenSessions
                ' With Option Compare Text and a string value, names differing only in case count
                ' as the same session.
                If session = value Then
                    found = True
                End If
            Next
            ' The files are recounted on every selection, as the workers of several sessions share
            ' this object, and the image and e-mail files are counted the same way.
            If Not found Then
                OpenSessions.Add(value)
            End If
                ' The first Dir call returns the first match and each Dir() returns the next, but
                ' only the later matches are counted. The result is the number of files minus one,
                ' which is the highest number when files run from 0 with no gaps. With no files it
                ' stays 0, and file 0 is created on first open.
                DocumentCount = 0
                Dim fil As String = Dir(value & "_SEARCH_*.XML", FileAttribute.Normal)
                Do While fil <> ""
                    fil = Dir()
                    If fil <> "" Then
                        DocumentCount += 1
                    End If
                Loop
            ImgDocumentCount = 0
            ' Dir keeps a single search in progress, so the three patterns must be walked one
            ' after another, as here.
            fil = Dir(value & "_IMAGES_*.XML", FileAttribute.Normal)
            Do While fil <> ""
                fil = Dir()
                If fil <> "" Then ImgDocumentCount += 1
            Loop
            EmDocumentCount = 0
            fil = Dir(value & "_EMAIL_*.XML", FileAttribute.Normal)
            Do While fil <> ""
                fil = Dir()
                If fil <> "" Then EmDocumentCount += 1
            Loop
            ' Assigned only after the counts are set; the Open helpers and every Add method use
            ' this value.
            SelectedSession = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the parsed search file for session value and number Count. A missing file is created
    ''' on disk with an empty Pages root and returned.
    ''' </summary>
    Private Function OpenSearchDoc(ByVal value As String, ByVal Count As Long) As XmlDocument
        Dim xmdFile As New XmlDocument
        Do
            Try
                xmdFile.Load(value & "_SEARCH_" & Count & ".XML")
                Return xmdFile

            Catch eFileNotFound As System.IO.FileNotFoundException
                ' The same XmlDocument is reused if the loop comes round again, so each attempt
                ' starts by loading over it.
                xmdFile.LoadXml("<?xml version=""1.0"" encoding=""utf-8"" ?><Pages></Pages>")
                xmdFile.Save(value & "_SEARCH_" & Count & ".XML")
                ' A hit counter starting at 0 is registered only when file 0 has to be created,
                ' that is, for a session with no search files yet. The key is SelectedSession, not
                ' value; every caller here passes SelectedSession.
                If Count = 0 Then
                    Hits.Add(SelectedSession, 0)
                End If
                Return xmdFile
            Catch e As Exception
                ' A locked file is recognised by the Windows or the Mono message text, and the loop
                ' then retries at once with no delay until the lock clears. Any other error is logged
                ' and the loop ends without Return, so the caller gets Nothing.
                If InStr(e.Message, " it is being used by another process.", CompareMethod.Text) > 0 Or InStr(e.Message, "Sharing violation", CompareMethod.Text) > 0 Then Continue Do
                ELog.AddError(e, "None Provided")
            End Try
            Exit Do
        Loop
    End Function
    ''' <summary>
    ''' Same as OpenSearchDoc, for image files with an Images root and the ImageHits counter.
    ''' </summary>
    Private Function OpenImageDoc(ByVal value As String, ByVal count As Long) As XmlDocument
        Dim xmdFile As New XmlDocument
        Do
            Try
                xmdFile.Load(value & "_IMAGES_" & count & ".XML")
                Return xmdFile

            Catch eFileNotFound As System.IO.FileNotFoundException
                xmdFile.LoadXml("<?xml version=""1.0"" encoding=""utf-8"" ?><Images></Images>")
                xmdFile.Save(value & "_IMAGES_" & count & ".XML")
                If count = 0 Then
                    ImageHits.Add(SelectedSession, 0)
                End If
                Return xmdFile
            Catch e As Exception
                If InStr(e.Message, " it is being used by another process.", CompareMethod.Text) > 0 Or InStr(e.Message, "Sharing violation", CompareMethod.Text) > 0 Then Continue Do
                ELog.AddError(e, "None Provided")
            End Try
            Exit Do
        Loop
    End Function
    ''' <summary>
    ''' Same as OpenSearchDoc, for e-mail files with an EmailAddresses root and the EmailHits
    ''' counter.
    ''' </summary>
    Private Function OpenEmailDoc(ByVal value As String, ByVal count As Long) As XmlDocument
        Dim xmdFile As New XmlDocument
        Do
            Try
                xmdFile.Load(value & "_EMAIL_" & count & ".XML")
                Return xmdFile

            Catch eFileNotFound As System.IO.FileNotFoundException
                xmdFile.LoadXml("<?xml version=""1.0"" encoding=""utf-8"" ?><EmailAddresses></EmailAddresses>")
                xmdFile.Save(value & "_EMAIL_" & count & ".XML")
                If count = 0 Then
                    EmailHits.Add(SelectedSession, 0)
                End If
                Return xmdFile
            Catch e As Exception
                If InStr(e.Message, " it is being used by another process.", CompareMethod.Text) > 0 Or InStr(e.Message, "Sharing violation", CompareMethod.Text) > 0 Then Continue Do
                ELog.AddError(e, "None Provided")
            End Try
            Exit Do
        Loop
    End Function
    ''' <summary>
    ''' Adds or updates a Page keyed on URL with Date, Title and Keywords attributes and a Content
    ''' child holding the text. Declared with no return type and no Return, it hands back Nothing.
    ''' Lock errors restart the whole attempt.
    ''' </summary>
    Public Function AddFull(ByVal wIndexInfo As DataService.DSIndexInfo)
        Dim fExists As Boolean = False
        Dim fFull As Boolean
        Do
            Dim xmdFile As XmlDocument
            Dim xmeElemDoc As XmlElement
            Dim xmeElement As XmlElement
            Dim xmatmpAttr As XmlAttribute
            Dim xmeElemPages As XmlElement
            Dim iHit As Long
            Dim tmpIndex As Long
            Try
                ' A call waits here until SState is back to Idle, so writes to the search files
                ' run one at a time.
                While SState <> ServState.Idle
                End While
                SState = ServState.Writing
                ' The count is read here but stored only after no file holds this URL. Updating an
                ' existing page leaves the counter unchanged.
                iHit = CLng(Hits.Item(SelectedSession))
                iHit += 1

                ' Every file from 0 to DocumentCount is searched, which also creates any missing
                ' one. The first file holding the URL gets the update.
                For tmpIndex = 0 To DocumentCount
                    xmdFile = OpenSearchDoc(SelectedSession, tmpIndex)
                    xmeElement = xmdFile.DocumentElement
                    ' An absolute XPath path is evaluated from the document root, whatever the
                    ' context node is.
                    xmeElemDoc = xmeElement.SelectSingleNode("/Pages/Page[@URL =" & Tools.XPathLiteral(wIndexInfo.Path) & "]")
                    ' Kept in step with the scan so the save after a match goes to the same
                    ' numbered file.
                    DocumentIndex = tmpIndex
                    If Not IsNothing(xmeElemDoc) Then
                        fExists = True
                        ' The matched Page must already carry Title, Date and Keywords attributes
                        ' and a Content child. Pages added by AddLight have no Content child.
                        xmeElemDoc.Attributes("Title").InnerText = wIndexInfo.Title
                        xmeElemDoc.Attributes("Date").InnerText = wIndexInfo.IndexDate
                        xmeElemDoc.Attributes("Keywords").InnerText = wIndexInfo.Keywords
                        xmeElemDoc("Content").InnerText = wIndexInfo.Content
                        xmeElement.ReplaceChild(xmeElemDoc, xmeElemDoc)
                        ' The edits above already changed xmdFile's tree, and this save writes
                        ' them out before the flag is released.
                        xmdFile.Save(SelectedSession & "_SEARCH_" & DocumentIndex & ".XML")
                        SState = ServState.Idle
                        Exit Function
                    End If
                Next
                ' Reached only when no file matched, so the counter counts distinct URLs added.
                Hits.Item(SelectedSession) = iHit
                SState = ServState.Idle
                If Not fExists Then
                    ' Picks the lowest-numbered file below MaxFileSize. Each file here exists,
                    ' because the scan above opened or created every one.
                    For DocumentIndex = 0 To DocumentCount
                        If FileLen(SelectedSession & "_SEARCH_" & DocumentIndex & ".XML") >= MaxFileSize Then
                            fFull = True
                        Else
                            fFull = False
                            xmdFile = OpenSearchDoc(SelectedSession, DocumentIndex)
                            xmeElement = xmdFile.DocumentElement
                            Exit For
                        End If
                    Next
                    ' When every file is full, the For loop ends with DocumentIndex one past
                    ' DocumentCount. With files _0 and _1 both at or over the limit, it ends at 2;
                    ' DocumentCount becomes 2 and _SEARCH_2 is created, so the save below writes
                    ' the file just made.
                    If DocumentIndex > DocumentCount And fFull Then
                        ' add a new file
                        DocumentCount += 1
                        xmdFile = OpenSearchDoc(SelectedSession, DocumentCount)
                        xmeElement = xmdFile.DocumentElement
                    End If
                    ' A new Page carries Date, URL, Title and Keywords attributes in that order,
                    ' then the Content child.
                    xmeElemPages = xmdFile.CreateElement("Page")

                    xmatmpAttr = xmdFile.CreateAttribute("Date")
                    xmatmpAttr.InnerText = wIndexInfo.IndexDate
                    xmeElemPages.Attributes.Append(xmatmpAttr)

                    xmatmpAttr = xmdFile.CreateAttribute("URL")
                    xmatmpAttr.InnerText = wIndexInfo.Path
                    xmeElemPages.Attributes.Append(xmatmpAttr)

                    xmatmpAttr = xmdFile.CreateAttribute("Title")
                    xmatmpAttr.InnerText = wIndexInfo.Title
                    xmeElemPages.Attributes.Append(xmatmpAttr)

                    xmatmpAttr = xmdFile.CreateAttribute("Keywords")
                    xmatmpAttr.InnerText = wIndexInfo.Keywords
                    xmeElemPages.Attributes.Append(xmatmpAttr)

                    xmeElemDoc = xmdFile.CreateElement("Content")
                    xmeElemDoc.InnerText = wIndexInfo.Content
                    xmeElemPages.AppendChild(xmeElemDoc)

                    xmeElement.AppendChild(xmeElemPages)
                End If
                ' Saves the file chosen above, where the new Page was appended.
                xmdFile.Save(SelectedSession & "_SEARCH_" & DocumentIndex & ".XML")
                Exit Do
            Catch e As Exception
                ' The flag is reset before any retry. Otherwise the next pass would spin forever
                ' at the gate on this call's own Writing state.
                SState = ServState.Idle
                ' The Windows lock messages and Mono's are accepted. Any one restarts the whole pass
                ' from the gate and re-reads the hit count.
                If InStr(e.Message, "The process cannot access the file", CompareMethod.Text) > 0 Then Continue Do
                If InStr(e.Message, " it is being used by another process.", CompareMethod.Text) > 0 Or InStr(e.Message, "Sharing violation", CompareMethod.Text) > 0 Then Continue Do
                ELog.AddError(e, "None Provided")
            End Try
            Exit Do
        Loop
    End Function
    ''' <summary>
    ''' Same as AddFull, but without Content. An update keeps any Content a page already has, and a
    ''' new Page gets none.
    ''' </summary>
    Public Function AddLight(ByVal wIndexInfo As DataService.DSIndexInfo)
        Dim fExists As Boolean = False
        Dim fFull As Boolean
        Do
            Dim xmdFile As XmlDocument
            Dim xmeElemDoc As XmlElement
            Dim xmeElement As XmlElement
            Dim xmatmpAttr As XmlAttribute
            Dim xmeElemPages As XmlElement
            Dim iHit As Long
            Dim tmpIndex As Long
            Try
                While SState <> ServState.Idle
                End While
                SState = ServState.Writing
                iHit = CLng(Hits.Item(SelectedSession))
                iHit += 1
                For tmpIndex = 0 To DocumentCount
                    xmdFile = OpenSearchDoc(SelectedSession, tmpIndex)
                    xmeElement = xmdFile.DocumentElement
                    xmeElemDoc = xmeElement.SelectSingleNode("/Pages/Page[@URL =" & Tools.XPathLiteral(wIndexInfo.Path) & "]")
                    DocumentIndex = tmpIndex
                    If Not IsNothing(xmeElemDoc) Then
                        fExists = True
                        xmeElemDoc.Attributes("Title").InnerText = wIndexInfo.Title
                        xmeElemDoc.Attributes("Date").InnerText = wIndexInfo.IndexDate
                        xmeElemDoc.Attributes("Keywords").InnerText = wIndexInfo.Keywords
                        xmeElement.ReplaceChild(xmeElemDoc, xmeElemDoc)
                        xmdFile.Save(SelectedSession & "_SEARCH_" & DocumentIndex & ".XML")
                        SState = ServState.Idle
                        Exit Function
                    End If
                Next
                ' Counted only when the URL was found in no file.
                Hits.Item(SelectedSession) = iHit
                If Not fExists Then
                    For DocumentIndex = 0 To DocumentCount
                        If FileLen(SelectedSession & "_SEARCH_" & DocumentIndex & ".XML") >= MaxFileSize Then
                            fFull = True
                        Else
                            fFull = False
                            xmdFile = OpenSearchDoc(SelectedSession, DocumentIndex)
                            xmeElement = xmdFile.DocumentElement
                            Exit For
                        End If
                    Next
                    If DocumentIndex > DocumentCount And fFull Then
                        ' add a new file
                        DocumentCount += 1
                        xmdFile = OpenSearchDoc(SelectedSession, DocumentCount)
                        xmeElement = xmdFile.DocumentElement
                    End If
                    xmeElemPages = xmdFile.CreateElement("Page")

                    xmatmpAttr = xmdFile.CreateAttribute("Date")
                    xmatmpAttr.InnerText = wIndexInfo.IndexDate
                    xmeElemPages.Attributes.Append(xmatmpAttr)

                    xmatmpAttr = xmdFile.CreateAttribute("URL")
                    xmatmpAttr.InnerText = wIndexInfo.Path
                    xmeElemPages.Attributes.Append(xmatmpAttr)

                    xmatmpAttr = xmdFile.CreateAttribute("Title")
                    xmatmpAttr.InnerText = wIndexInfo.Title
                    xmeElemPages.Attributes.Append(xmatmpAttr)

                    xmatmpAttr = xmdFile.CreateAttribute("Keywords")
                    xmatmpAttr.InnerText = wIndexInfo.Keywords
                    xmeElemPages.Attributes.Append(xmatmpAttr)

                    xmeElement.AppendChild(xmeElemPages)
                End If
                xmdFile.Save(SelectedSession & "_SEARCH_" & DocumentIndex & ".XML")
                ' Released only after the save.
                SState = ServState.Idle
                Exit Do
            Catch e As Exception
                SState = ServState.Idle
                If InStr(e.Message, "The process cannot access the file", CompareMethod.Text) > 0 Then Continue Do
                If InStr(e.Message, " it is being used by another process.", CompareMethod.Text) > 0 Or InStr(e.Message, "Sharing violation", CompareMethod.Text) > 0 Then Continue Do
                ELog.AddError(e, "None Provided")
            End Try
            Exit Do
        Loop
    End Function
    ''' <summary>
    ''' Image counterpart of AddLight. Image elements in an Images root carry only Date, URL and
    ''' Title, and the method uses IState, ImageHits and the image file numbers.
    ''' </summary>
    Public Function AddImage(ByVal wIndexInfo As DataService.DSIndexInfo)
        Dim fExists As Boolean = False
        Dim fFull As Boolean
        Do
            Dim xmdFile As XmlDocument
            Dim xmeElemDoc As XmlElement
            Dim xmeElement As XmlElement
            Dim xmatmpAttr As XmlAttribute
            Dim xmeElemPages As XmlElement
            Dim iHit As Long
            Dim tmpIndex As Long
            Try
                While IState <> ServState.Idle
                End While
                IState = ServState.Writing
                iHit = CLng(ImageHits.Item(SelectedSession))
                iHit += 1
                ' Scans every image file up to ImgDocumentCount. The first one holding the URL is
                ' updated in place and saved.
                For tmpIndex = 0 To ImgDocumentCount
                    xmdFile = OpenImageDoc(SelectedSession, tmpIndex)
                    xmeElement = xmdFile.DocumentElement
                    xmeElemDoc = xmeElement.SelectSingleNode("/Images/Image[@URL =" & Tools.XPathLiteral(wIndexInfo.Path) & "]")
                    ImgDocumentIndex = tmpIndex
                    If Not IsNothing(xmeElemDoc) Then
                        fExists = True
                        xmeElemDoc.Attributes("Title").InnerText = wIndexInfo.Title
                        xmeElemDoc.Attributes("Date").InnerText = wIndexInfo.IndexDate
                        xmeElement.ReplaceChild(xmeElemDoc, xmeElemDoc)
                        xmdFile.Save(SelectedSession & "_IMAGES_" & ImgDocumentIndex & ".XML")
                        IState = ServState.Idle
                        Exit Function
                    End If
                Next
                ' Counted only when no image file matched.
                ImageHits.Item(SelectedSession) = iHit
                If Not fExists Then
                    ' Same full-file selection as the search files: ending one past
                    ' ImgDocumentCount with every file full starts a new image file.
                    For ImgDocumentIndex = 0 To ImgDocumentCount
                        If FileLen(SelectedSession & "_IMAGES_" & ImgDocumentIndex & ".XML") >= MaxFileSize Then
                            fFull = True
                        Else
                            fFull = False
                            xmdFile = OpenImageDoc(SelectedSession, ImgDocumentIndex)
                            xmeElement = xmdFile.DocumentElement
                            Exit For
                        End If
                    Next
                    If ImgDocumentIndex > ImgDocumentCount And fFull Then
                        ' add a new file
                        ImgDocumentCount += 1
                        xmdFile = OpenImageDoc(SelectedSession, ImgDocumentCount)
                        xmeElement = xmdFile.DocumentElement
                    End If
                    xmeElemPages = xmdFile.CreateElement("Image")

                    xmatmpAttr = xmdFile.CreateAttribute("Date")
                    xmatmpAttr.InnerText = wIndexInfo.IndexDate
                    xmeElemPages.Attributes.Append(xmatmpAttr)

                    xmatmpAttr = xmdFile.CreateAttribute("URL")
                    xmatmpAttr.InnerText = wIndexInfo.Path
                    xmeElemPages.Attributes.Append(xmatmpAttr)

                    xmatmpAttr = xmdFile.CreateAttribute("Title")
                    xmatmpAttr.InnerText = wIndexInfo.Title
                    xmeElemPages.Attributes.Append(xmatmpAttr)

                    xmeElement.AppendChild(xmeElemPages)
                End If
                ' Saves the file chosen above, which holds the new Image.
                xmdFile.Save(SelectedSession & "_IMAGES_" & ImgDocumentIndex & ".XML")
                IState = ServState.Idle
                Exit Do
            Catch e As Exception
                IState = ServState.Idle
                If InStr(e.Message, "The process cannot access the file", CompareMethod.Text) > 0 Then Continue Do
                If InStr(e.Message, " it is being used by another process.", CompareMethod.Text) > 0 Or InStr(e.Message, "Sharing violation", CompareMethod.Text) > 0 Then Continue Do
                ELog.AddError(e, "None Provided")
            End Try
            Exit Do
        Loop
    End Function


    ''' <summary>
    ''' Edits the session's image document taken from XmlImageDocs and XmlImageElements; nothing
    ''' here writes it to disk. Both tables must hold an entry for SelectedSession, or the exception
    ''' is logged and the call ends.
    ''' </summary>
    Public Function AddImageOLD(ByVal windexinfo As DataService.DSIndexInfo)
        Try
            While IState <> ServState.Idle
            End While
            IState = ServState.Writing
            Dim iHit As Long
            ' Counted on every call, updates included, unlike AddImage.
            iHit = CLng(ImageHits.Item(SelectedSession))
            iHit += 1

            Dim xmeElement As XmlElement
            Dim xmdFile As XmlDocument = XmlImageDocs.Item(SelectedSession)
            Dim xmeElemDoc As XmlElement
            Dim xmeElemImages As XmlElement = XmlImageElements.Item(SelectedSession)
            Dim xmatmpAttr As XmlAttribute

            ' Evaluated from the document root, since the path is absolute, even though the call
            ' is made on the stored root element.
            xmeElement = xmeElemImages.SelectSingleNode("/Images/Image[@URL = " & Tools.XPathLiteral(windexinfo.Path) & "]")

            ' Built on every call but attached only when no Image with this URL exists.
            xmeElemDoc = xmdFile.CreateElement("Image")

            xmatmpAttr = xmdFile.CreateAttribute("Date")
            xmatmpAttr.InnerText = windexinfo.IndexDate
            xmeElemDoc.Attributes.Append(xmatmpAttr)

            xmatmpAttr = xmdFile.CreateAttribute("URL")
            xmatmpAttr.InnerText = windexinfo.Path
            xmeElemDoc.Attributes.Append(xmatmpAttr)

            xmatmpAttr = xmdFile.CreateAttribute("Title")
            xmatmpAttr.InnerText = windexinfo.Title
            xmeElemDoc.Attributes.Append(xmatmpAttr)

            If IsNothing(xmeElement) Then
                xmeElemImages.AppendChild(xmeElemDoc)
            Else
                ' An existing Image gets the new Title and Date in place. URL is set to the value
                ' it was matched on.
                xmeElement.Attributes("Title").InnerText = windexinfo.Title
                xmeElement.Attributes("Date").InnerText = windexinfo.IndexDate
                xmeElement.Attributes("URL").InnerText = windexinfo.Path
                xmeElemImages.ReplaceChild(xmeElement, xmeElement)
            End If

            ' Stores back the same document and element objects that were read above.
            XmlImageDocs.Item(SelectedSession) = xmdFile
            XmlImageElements.Item(SelectedSession) = xmeElemImages
            ImageHits.Item(SelectedSession) = iHit

            IState = ServState.Idle

            If iHit Mod 25 = 0 Then
            End If
        Catch e As Exception
            IState = ServState.Idle
            ELog.AddError(e, "None Provided")
        End Try

    End Function
    ''' <summary>
    ''' Adds an e-mail address as the text of an Email element, once across all of the session's
    ''' e-mail files. A repeated address adds nothing but still advances the counter.
    ''' </summary>
    Public Function AddEmail(ByVal wIndexInfo As DataService.DSIndexInfo)
        Dim fExists As Boolean = False
        Dim fFull As Boolean
        Do
            Dim xmdFile As XmlDocument
            Dim xmeElemDoc As XmlElement
            Dim xmeElement As XmlElement
            Dim xmeElemEmail As XmlElement
            Dim tmpIndex As Long
            Dim iHit As Long
            Try
                While EState <> ServState.Idle
                End While
                EState = ServState.Writing
                iHit = CLng(EmailHits.Item(SelectedSession))
                iHit += 1
                ' The scan does not stop at a match. Afterwards xmdFile and EmDocumentIndex refer
                ' to the last file, number EmDocumentCount.
                For tmpIndex = 0 To EmDocumentCount
                    xmdFile = OpenEmailDoc(SelectedSession, tmpIndex)
                    xmeElement = xmdFile.DocumentElement
                    ' Matching is on the element's full text, and XPath compares case-sensitively
                    ' whatever Option Compare Text says. Addresses differing only in case are
                    ' therefore stored separately.
                    xmeElemDoc = xmeElement.SelectSingleNode("/EmailAddresses/Email[.=" & Tools.XPathLiteral(wIndexInfo.EmailAddress) & "]")
                    EmDocumentIndex = tmpIndex
                    If Not IsNothing(xmeElemDoc) Then
                        fExists = True
                    End If
                Next
                ' Incremented on every call, repeated addresses included, unlike the search and
                ' image counters.
                EmailHits.Item(SelectedSession) = iHit
                If Not fExists Then

                    ' Same full-file selection as the search files; if every e-mail file is full,
                    ' a new one numbered EmDocumentCount + 1 is started.
                    For EmDocumentIndex = 0 To EmDocumentCount
                        If FileLen(SelectedSession & "_EMAIL_" & EmDocumentIndex & ".XML") >= MaxFileSize Then
                            fFull = True
                        Else
                            fFull = False
                            xmdFile = OpenEmailDoc(SelectedSession, EmDocumentIndex)
                            xmeElement = xmdFile.DocumentElement
                            Exit For
                        End If
                    Next
                    If EmDocumentIndex > EmDocumentCount And fFull Then
                        ' add a new file
                        EmDocumentCount += 1
                        xmdFile = OpenEmailDoc(SelectedSession, EmDocumentCount)
                        xmeElement = xmdFile.DocumentElement
                    End If

                    xmeElemEmail = xmdFile.CreateElement("Email")
                    xmeElemEmail.InnerText = wIndexInfo.EmailAddress
                    xmeElement.AppendChild(xmeElemEmail)
                End If
                ' On the new-address path this saves the chosen file with the new Email. For a
                ' repeated address it rewrites the last scanned file with nothing changed.
                xmdFile.Save(SelectedSession & "_EMAIL_" & EmDocumentIndex & ".XML")
                EState = ServState.Idle
                Exit Do
            Catch e As Exception
                EState = ServState.Idle
                If InStr(e.Message, "The process cannot access the file", CompareMethod.Text) > 0 Then Continue Do
                If InStr(e.Message, " it is being used by another process.", CompareMethod.Text) > 0 Or InStr(e.Message, "Sharing violation", CompareMethod.Text) > 0 Then Continue Do
                ELog.AddError(e, "None Provided")
            End Try
            Exit Do
        Loop
    End Function
    ''' <summary>
    ''' In-memory counterpart of AddEmail using XmlEmailDocs and XmlEmailElements; nothing here
    ''' saves to disk. The address is appended only if not already present, and the counter rises on
    ''' every call.
    ''' </summary>
    Public Function AddEmailOLD(ByVal windexinfo As DataService.DSIndexInfo)
        While EState <> ServState.Idle
        End While
        EState = ServState.Writing
        Dim iHit As Long
        iHit = CLng(EmailHits.Item(SelectedSession))
        iHit += 1

        Dim xmeElement As XmlElement
        Dim xmdFile As XmlDocument = XmlEmailDocs.Item(SelectedSession)
        Dim xmeElemEmail As XmlElement
        Dim xmeElemEmails As XmlElement = XmlEmailElements.Item(SelectedSession)

        Try
            ' Absolute path, so the search covers the whole stored document from its root.
            xmeElement = xmeElemEmails.SelectSingleNode("/EmailAddresses/Email[.=" & Tools.XPathLiteral(windexinfo.EmailAddress) & "]")

            xmeElemEmail = xmdFile.CreateElement("Email")
            xmeElemEmail.InnerText = windexinfo.EmailAddress

            If IsNothing(xmeElement) Then
                xmeElemEmails.AppendChild(xmeElemEmail)
            End If
            ' Stores back the same document and element objects that were read above.
            XmlEmailDocs.Item(SelectedSession) = xmdFile
            XmlEmailElements.Item(SelectedSession) = xmeElemEmails
            EmailHits.Item(SelectedSession) = iHit


            EState = ServState.Idle

            If iHit Mod 25 = 0 Then
            End If
        Catch e As Exception
            EState = ServState.Idle
            ELog.AddError(e, "None Provided")
        End Try
    End Function
End Class
