' Keeps an XML error log in ErrorLog.XML in the Data folder: an Errors root holding one ERROR
' element per exception, with a Date attribute and Notes, Message, Source and Stack children.
' Every method loads or writes the whole file on each call, so entries survive restarts. AddError
' appends, ResetErrorLog overwrites the file with an empty root, Clear empties the existing root,
' and ListErrors shows the entries in a ListView.
Option Explicit On
Imports System.Xml
Public Class ErrorLOG
    ''' <summary>
    ''' Every failure is swallowed and nothing is assigned to the return value, so callers always
    ''' get 0.
    ''' </summary>
    Public Function ResetErrorLog() As Long
        Dim x As New XmlDocument
        Try
            x.LoadXml("<Errors></Errors>")
            x.Save(Application.StartupPath & "\Data\ErrorLog.XML")
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Unlike ResetErrorLog there is no Try here, so a missing or malformed file throws to the
    ''' caller; RemoveAll also strips attributes from the root.
    ''' </summary>
    Public Function Clear()
        Dim Xml As New XmlDocument
        Xml.Load(Application.StartupPath & "\Data\ErrorLog.XML")
        Dim xE As XmlElement
        xE = Xml.DocumentElement
        xE.RemoveAll()
        Xml.Save(Application.StartupPath & "\Data\ErrorLog.XML")
    End Function
    Public Function AddError(ByVal MyException As Exception, Optional ByVal Notes As String = "None Provided")
        Dim Xml As XmlDocument
        Dim XmlEL As XmlElement
        Dim xmlElem1 As XmlElement
        Dim xmlAT As XmlAttribute
        ' A missing or unreadable log lands in the Catch below, which replaces it with an empty
        ' one and records this error again with Notes set to "LOG RESET", once: if that fails too,
        ' the error is dropped.
        Try
            Xml = New XmlDocument
            Xml.Load(Application.StartupPath & "\Data\ErrorLog.XML")
            Dim xE As XmlElement
            xE = Xml.DocumentElement
            XmlEL = Xml.CreateElement("ERROR")
            With MyException
                xmlAT = Xml.CreateAttribute("Date")
                ' Date and time are joined into one text value, short date then long time with a
                ' hyphen between them.
                xmlAT.InnerText = Now.ToShortDateString & "-" & Now.ToLongTimeString
                XmlEL.Attributes.Append(xmlAT)
                xmlElem1 = Xml.CreateElement("Notes")
                xmlElem1.InnerText = Notes
                XmlEL.AppendChild(xmlElem1)
                xmlElem1 = Xml.CreateElement("Message")
                xmlElem1.InnerText = .Message
                XmlEL.AppendChild(xmlElem1)
                xmlElem1 = Xml.CreateElement("Source")
                xmlElem1.InnerText = .Source
                XmlEL.AppendChild(xmlElem1)
                xmlElem1 = Xml.CreateElement("Stack")
                xmlElem1.InnerText = .StackTrace
                XmlEL.AppendChild(xmlElem1)
            End With
            xE.AppendChild(XmlEL)
            Xml.Save(Application.StartupPath & "\Data\ErrorLog.XML")
        Catch
            ResetErrorLog()
            If Notes <> "LOG RESET" Then AddError(MyException, "LOG RESET")
        End Try

    End Function
    ''' <summary>
    ''' Columns are appended on each call, so calling this twice on the same ListView adds a second
    ''' set of four. Widths are 60, 10, 15 and 15 percent of the control, for example 300, 50, 75
    ''' and 75 pixels when it is 500 wide.
    ''' </summary>
    Public Function ListErrors(ByRef LV1 As ListView)
        Dim Xml As XmlDocument
        Dim xE As XmlElement
        Dim xN As XmlNodeList
        Dim xET As XmlElement
        Dim Ch As ColumnHeader
        Xml = New XmlDocument
        Xml.Load(Application.StartupPath & "\Data\ErrorLog.XML")
        xE = Xml.DocumentElement
        Dim LVI As ListViewItem
        Dim SLVI As ListViewItem.ListViewSubItem
        ' The path matches ERROR children of an Errors element at any depth; Notes is read from
        ' none of them.
        xN = xE.SelectNodes("//Errors/ERROR")
        Ch = New ColumnHeader
        Ch.Width = CInt(LV1.Width * 0.6)

        Ch.Text = "Error Message"
        LV1.Columns.Add(Ch)
        Ch = New ColumnHeader
        Ch.Width = CInt(LV1.Width * 0.1)
        Ch.Text = "Source"
        LV1.Columns.Add(Ch)
        Ch = New ColumnHeader
        Ch.Width = CInt(LV1.Width * 0.15)
        Ch.Text = "Stack"
        LV1.Columns.Add(Ch)
        Ch = New ColumnHeader
        Ch.Text = "Date"
        Ch.Width = LV1.Width * 0.15
        LV1.Columns.Add(Ch)

        For Each xET In xN
            LVI = New ListViewItem
            ' An entry lacking Message, Source, Stack or Date gives Nothing here and throws,
            ' stopping the listing at that entry.
            LVI.Text = xET.Item("Message").InnerText
            SLVI = New ListViewItem.ListViewSubItem
            SLVI.Text = xET.Item("Source").InnerText
            LVI.SubItems.Add(SLVI)
            SLVI = New ListViewItem.ListViewSubItem
            SLVI.Text = xET.Item("Stack").InnerText
            LVI.SubItems.Add(SLVI)
            SLVI = New ListViewItem.ListViewSubItem
            SLVI.Text = xET.Attributes("Date").InnerText
            LVI.SubItems.Add(SLVI)
            LV1.Items.Add(LVI)
        Next
        LV1.Update()

    End Function
End Class
