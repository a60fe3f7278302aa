Option Compare Text

''' <summary>
''' Lists the databases of the wizard's SQL server; the one chosen goes into the wizard's
''' DatabaseName. Set the server and credentials before showing it.
''' </summary>
Public Class DataBaseBrowser
    Public AuthenticationMode As Database_Settings.enum_SQLAuthenticationMode
    Public SQLSERVER As String
    Public USERNAME As String
    Public Password As String

    Private Sub DataBaseBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Browser As New DataService
        Dim Databases As Collection
        Me.Cursor = Cursors.WaitCursor
        With Browser.DatabaseSettings
            .SQLAuthenticationMode = AuthenticationMode
            .ServerName = SQLSERVER
            .DataBaseName = "master"
            .UserName = USERNAME
            .Password = Password
        End With
        Databases = Browser.ListDatabases()
        DBList.Items.Clear()
        ' ListDatabases has already shown and logged its error when it returns Nothing.
        If Not IsNothing(Databases) Then
            For Each DatabaseName As String In Databases
                DBList.Items.Add(DatabaseName)
            Next
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If DBList.SelectedIndex <> -1 Then
            Form_AddModifyDataSource.DatabaseName.Text = DBList.SelectedItem
            Me.Close()
        Else
            MsgBox("You must select a database first.", MsgBoxStyle.Exclamation, "Select Database")
        End If
    End Sub

    Private Sub DBList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBList.DoubleClick
        OKButton_Click(sender, e)
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
