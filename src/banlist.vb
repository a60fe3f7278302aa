Option Compare Text
Imports System.Xml

''' <summary>
''' Edits the ban list; OK saves Data\banlist.xml and reloads GBanlist from it.
''' </summary>
Public Class banlist
    ''' <summary>
    ''' The list box is a working copy of GBanlist: adding or removing entries here changes nothing
    ''' until OK writes the file and reloads it.
    ''' </summary>
    Private Sub banlist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each Entry As String In GBanlist
            BanEntries.Items.Add(Entry)
        Next
    End Sub

    Private Sub AddLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AddLink.LinkClicked
        If NewEntry.Text = "" Then Exit Sub
        ' Items.Contains compares with String.Equals, so this duplicate check is case-sensitive
        ' even under Option Compare Text. The empty check above uses text comparison.
        If BanEntries.Items.Contains(NewEntry.Text) = False Then
            BanEntries.Items.Add(NewEntry.Text)
            NewEntry.Text = ""
        Else
            MsgBox("You already have """ & NewEntry.Text & """ in the ban list.", MsgBoxStyle.Information, "Entry Already Exists")
        End If
    End Sub

    Private Sub RemoveLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles RemoveLink.LinkClicked
        BanEntries.Items.Remove(BanEntries.SelectedItem)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim x As New XmlDocument
        Dim xE As XmlElement
        Try
            ' The file is rebuilt from scratch on each OK, with one Site element per list entry in
            ' list order, so an empty list saves a bare BanList root. LoadBanList then rereads the
            ' file into GBanlist.
            x.LoadXml("<BanList></BanList>")
            For Each Entry As String In BanEntries.Items
                xE = x.CreateElement("Site")
                xE.InnerText = Entry
                x.DocumentElement.AppendChild(xE)
            Next
            x.Save(Application.StartupPath & "\Data\banlist.xml")
            Tools.LoadBanList()
        Catch ex As Exception
            ELog.AddError(ex, "None Provided")
        End Try
        ' Close runs outside the Try, so the form also closes when saving fails, and the ELog
        ' entry is the only trace.
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
