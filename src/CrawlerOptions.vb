' Reads crawler settings from the options.xml file in the application's Data folder and writes
' them back there. LoadOptions empties both filter collections, then fills the fields from each
' child of the Options root, chosen by element name. StoreOptions rebuilds the whole file from the
' current values. The default browser is kept in a module-level variable rather than in this
' class. Both methods hand any exception to the shared ELog instead of throwing. Option Compare
' Text makes the string comparisons here case-insensitive, so Select Case also matches a
' "tagfilter" element.
Option Compare Text
Option Explicit On
Imports System.Xml

Public Class CrawlerOptions
    ''' <summary>
    ''' Keys are the text of TagFilter elements and values are their Attribute attribute, in both
    ''' load and store.
    ''' </summary>
    Public LinkFilter As Hashtable = New Hashtable
    Public ThreadPriority As Threading.ThreadPriority
    Public InternetResourceTimeout As Int32
    Public ThreadTimeoutInterval As Int32
    Public GarbageLinkFilter As Microsoft.VisualBasic.Collection
    Public Function LoadOptions()
        Try
            Dim XDoc As XmlDocument
            Dim xE As XmlElement
            XDoc = New XmlDocument
            ' Both filters are replaced before the file is read, so repeated loads never add to
            ' old entries, and a missing file still leaves them empty while the numeric fields
            ' keep their previous values.
            GarbageLinkFilter = Nothing
            GarbageLinkFilter = New Collection
            LinkFilter = Nothing
            LinkFilter = New Hashtable
            XDoc.Load(Application.StartupPath & "\Data\options.xml")
            Dim xEReturn As XmlElement
            Dim xNavigator As XmlElement
            xEReturn = XDoc.DocumentElement
            Dim CurrentNode As String
            xNavigator = DirectCast(xEReturn.SelectSingleNode("/Options"), XmlElement)
            For Each xE In xNavigator.ChildNodes
                CurrentNode = xE.Name

                Select Case CurrentNode
                    Case "TagFilter"
                        ' Hashtable.Add throws on a repeated key and a missing Attribute attribute
                        ' gives Nothing, so either one ends the loop at that element and logs it,
                        ' skipping every later element.
                        LinkFilter.Add(xE.InnerText, xE.Attributes("Attribute").InnerText)
                    Case "IRTO"
                        Me.InternetResourceTimeout = CInt(xE.InnerText)
                    Case "SleepTime"
                        Me.ThreadTimeoutInterval = CInt(xE.InnerText)
                    Case "GarbageLinkFilter"
                        ' Added without a key, so StoreOptions can read the items only by their
                        ' 1-based position.
                        GarbageLinkFilter.Add(xE.InnerText, Nothing, Nothing, Nothing)
                    Case "Priority"
                        ' The enum is stored as its integer, for example Normal as 2, matching
                        ' what StoreOptions writes.
                        Me.ThreadPriority = CType(CInt(xE.InnerText), Threading.ThreadPriority)
                    Case "DefBrowser"
                        DefaultBrowser = xE.InnerText
                End Select
            Next
            xEReturn = Nothing
            xNavigator = Nothing
            XDoc = Nothing
            xE = Nothing
        Catch ex As Exception
            ELog.AddError(ex)
        End Try
    End Function
    Public Function StoreOptions()
        Dim x As XmlDocument
        Dim xE, xE1 As XmlElement ' x elements
        Dim xAT As XmlAttribute
        x = New XmlDocument


        Try
            Dim strKEY As String
            ' Starting from an empty root replaces the file completely, so elements this class
            ' does not write are dropped on save.
            x.LoadXml("<Options></Options>")
            xE = x.DocumentElement()
            For Each strKEY In Me.LinkFilter.Keys
                xE1 = x.CreateElement("TagFilter")
                xAT = x.CreateAttribute("Attribute")
                xAT.InnerText = CStr(Me.LinkFilter(strKEY))
                xE1.InnerText = strKEY
                xE1.Attributes.Append(xAT)
                xE.AppendChild(xE1)

            Next
            Dim i As Int16
            ' Collection indexes run from 1 to Count; the Int16 counter caps this at 32767 items.
            For i = 1 To GarbageLinkFilter.Count
                xE1 = x.CreateElement("GarbageLinkFilter")
                xE1.InnerText = CStr(GarbageLinkFilter.Item(i))
                xE.AppendChild(xE1)

            Next
            xE1 = x.CreateElement("Priority")
            xE1.InnerText = CStr(CInt(Me.ThreadPriority))
            xE.AppendChild(xE1)
            xE1 = x.CreateElement("SleepTime")
            xE1.InnerText = CStr(Me.ThreadTimeoutInterval)
            xE.AppendChild(xE1)
            xE1 = x.CreateElement("IRTO")
            xE1.InnerText = CStr(Me.InternetResourceTimeout)
            xE.AppendChild(xE1)
            ' An empty browser is left out of the file, so the next load keeps DefaultBrowser's
            ' current value.
            If Not DefaultBrowser = "" Then
                xE1 = x.CreateElement("DefBrowser")
                xE1.InnerText = DefaultBrowser
                xE.AppendChild(xE1)
            End If
            x.Save(Application.StartupPath & "\Data\options.xml")
        Catch ex As Exception
            ELog.AddError(ex)
        Finally
            xE = Nothing
            xE1 = Nothing
            x = Nothing
            xAT = Nothing
        End Try
    End Function
End Class
