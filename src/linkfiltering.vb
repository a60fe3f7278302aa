Option Compare Text

''' <summary>
''' Edits COptions.LinkFilter, the tags whose attribute holds a link to queue; Options' OK stores
''' it.
''' </summary>
Public Class linkfiltering
    Private Sub linkfiltering_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The widths are fractions of the list's width at load time. For example, 400 pixels gives
        ' columns of 200 and 180, leaving a margin.
        Filters.Columns.Add("Tag", CInt(Filters.Width * 0.5))
        Filters.Columns.Add("Attribute", CInt(Filters.Width * 0.45))
        PopFilters()
    End Sub

    ''' <summary>
    ''' Rebuilds every row from COptions.LinkFilter, one row per tag with its attribute as a
    ''' subitem. Each add and remove calls it, so the view always mirrors the dictionary.
    ''' </summary>
    Private Sub PopFilters()
        Dim LVI As ListViewItem
        Filters.Items.Clear()
        For Each Tag As String In COptions.LinkFilter.Keys
            LVI = Filters.Items.Add(Tag)
            LVI.SubItems.Add(CStr(COptions.LinkFilter(Tag)))
        Next
    End Sub

    Private Sub AddLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AddLink.LinkClicked
        If TagName.Text = "" Or AttributeName.Text = "" Then
            MsgBox("You must give both a tag and an attribute.", MsgBoxStyle.Exclamation, "Incomplete")
        ElseIf COptions.LinkFilter.ContainsKey(TagName.Text) Then
            MsgBox("You already have a filter for the """ & TagName.Text & """ tag.", MsgBoxStyle.Information, "Entry Already Exists")
        Else
            ' Edits go straight into the shared COptions.LinkFilter, so closing the form keeps
            ' them and OK has nothing left to apply.
            COptions.LinkFilter.Add(TagName.Text, AttributeName.Text)
            TagName.Text = ""
            AttributeName.Text = ""
            PopFilters()
        End If
    End Sub

    Private Sub RemoveLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles RemoveLink.LinkClicked
        If Filters.SelectedItems.Count > 0 Then
            ' A row's text is its tag, which is the dictionary key. Only the first selected row is
            ' removed.
            COptions.LinkFilter.Remove(Filters.SelectedItems(0).Text)
            PopFilters()
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
