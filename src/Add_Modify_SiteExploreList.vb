' A dialog for creating or editing a named list of pages to explore. The caller sets Mode and
' SiteListName before showing it; in "Modify" mode Load fills the name box and list through
' PopulateSiteListInfo. The add link appends the typed URL unless it is already listed, and the
' remove link deletes the selected entry. Saving requires a name and at least one entry, rejects a
' name that CheckSiteListName reports as taken, then hands the list to ModifySiteList or
' AddSiteList and closes. Option Compare Text makes the = and <> string comparisons here
' case-insensitive.
Option Compare Text

Public Class Add_Modify_SiteExploreList
    ''' <summary>
    ''' Only the exact text "Modify", ignoring case, selects edit behaviour; any other value,
    ''' including Nothing, acts as add mode.
    ''' </summary>
    Public Mode As String
    ''' <summary>
    ''' In modify mode this holds the list's current name, which is passed as the old name when
    ''' saving.
    ''' </summary>
    Public SiteListName As String
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        If SiteList.Items.Contains(Me.WebsiteURL.Text) = False Then
            SiteList.Items.Add(Me.WebsiteURL.Text)
            WebsiteURL.Text = "http://"
        Else
            MsgBox("You already have """ & Me.WebsiteURL.Text & """ in the Page(s) to be Explored List.", MsgBoxStyle.Information, "Entry Already Exists")
        End If
    End Sub
    Private Sub LinkLabel13_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        SiteList.Items.Remove(SiteList.SelectedItem)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Mode = "Modify" Then
            ' Both tests are always evaluated; an empty name or an empty list falls to the
            ' Incomplete message.
            If Me.TemplateName.Text <> "" And SiteList.Items.Count > 0 Then
                ' A new name must not be taken by another list, as when adding.
                If TemplateName.Text <> SiteListName AndAlso CheckSiteListName(TemplateName.Text) Then
                    MsgBox("There is already a site list named """ & TemplateName.Text & """. Please use another name.", MsgBoxStyle.Information, "Name is use:")
                    Exit Sub
                End If
                ' The form is hidden while the save runs and closed only after it returns.
                Me.Cursor = Cursors.WaitCursor
                Me.Hide()
                ' A rename passes both names; with the same name, ignoring case, the uniqueness
                ' check above was skipped.
                ModifySiteList(SiteListName, TemplateName.Text, SiteList)
                Me.Cursor = Cursors.Default
                Me.Close()
            Else
                MsgBox("You must name the site list and have at least one site specified in the web site list.", MsgBoxStyle.Information, "Incomplete")
            End If
        Else
            If Me.TemplateName.Text <> "" And SiteList.Items.Count > 0 Then
                Dim Answer As Boolean
                ' True means the name is already in use, which blocks adding.
                Answer = CheckSiteListName(TemplateName.Text)
                If Answer = False Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.Hide()
                    AddSiteList(TemplateName.Text, SiteList)
                    Me.Cursor = Cursors.Default
                    Me.Close()
                Else
                    MsgBox("There is already a site list named """ & TemplateName.Text & """. Please use another name.", MsgBoxStyle.Information, "Name is use:")
                End If
            Else
                MsgBox("You must name the site list and have at least one site specified in the web site list.", MsgBoxStyle.Information, "Incomplete")
            End If
        End If
    End Sub
    Private Sub PageRestrictedOptions_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PageRestrictedOptions.Paint

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Add_Modify_SiteExploreList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In add mode nothing is loaded, so the fields keep their designer defaults.
        If Mode = "Modify" Then
            TemplateName.Text = SiteListName
            PopulateSiteListInfo(SiteListName, SiteList)
        End If
    End Sub
End Class
