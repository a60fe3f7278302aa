Option Compare Text

''' <summary>
''' Lists the site-list templates. ListBoxToPop says which wizard list a chosen template fills:
''' "SiteRes" for the site list, "SpecPage" for the page list.
''' </summary>
Public Class SiteList_Template
    ''' <summary>
    ''' Any value other than "SiteRes", including an unset field, sends the chosen template to the
    ''' wizard's page list.
    ''' </summary>
    Public ListBoxToPop As String

    Private Sub SiteList_Template_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateSiteList(TemplateList)
    End Sub

    Private Sub NewLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles NewLink.LinkClicked
        ' A new dialog is made each time, so no Mode or SiteListName from an earlier use carries
        ' over.
        Form_AddModifySiteList = New Add_Modify_SiteExploreList
        Form_AddModifySiteList.Mode = "Add"
        Form_AddModifySiteList.ShowDialog(Me)
        ' The list is refilled after the dialog closes so that a template just added shows up.
        PopulateSiteList(TemplateList)
    End Sub

    Private Sub ModifyLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ModifyLink.LinkClicked
        ' SelectedIndex is -1 when no template is chosen; Modify, Remove and OK all stop with a
        ' message then.
        If TemplateList.SelectedIndex <> -1 Then
            Form_AddModifySiteList = New Add_Modify_SiteExploreList
            Form_AddModifySiteList.Mode = "Modify"
            Form_AddModifySiteList.SiteListName = TemplateList.SelectedItem
            Form_AddModifySiteList.ShowDialog(Me)
            PopulateSiteList(TemplateList)
        Else
            MsgBox("You must select a site list before you can modify it.", MsgBoxStyle.Exclamation, "Select Site List")
        End If
    End Sub

    Private Sub RemoveLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles RemoveLink.LinkClicked
        If TemplateList.SelectedIndex <> -1 Then
            RemoveSiteList(TemplateList.SelectedItem)
            ' Refilling after removal keeps the list from showing the removed name.
            PopulateSiteList(TemplateList)
        Else
            MsgBox("You must select a site list before you can remove it.", MsgBoxStyle.Exclamation, "Select Site List")
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If TemplateList.SelectedIndex <> -1 Then
            ' Under Option Compare Text this test ignores case, so "siteres" also fills the site
            ' list.
            If ListBoxToPop = "SiteRes" Then
                PopulateSiteListInfo(TemplateList.SelectedItem, Form_AddModifyDataSource.SiteResSiteList)
            Else
                PopulateSiteListInfo(TemplateList.SelectedItem, Form_AddModifyDataSource.SpecPagePageList)
            End If
            ' The form closes only after the wizard's list has been filled, so a failure there
            ' leaves it open.
            Me.Close()
        Else
            MsgBox("You must select a site list first.", MsgBoxStyle.Exclamation, "Select Site List")
        End If
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel closes without touching the wizard's lists.
        Me.Close()
    End Sub
End Class
