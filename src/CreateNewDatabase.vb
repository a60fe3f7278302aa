Option Compare Text

''' <summary>
''' Creates a database on the wizard's SQL server, with SQL authentication when a user name is
''' given and Windows authentication otherwise; the new name goes into the wizard's DatabaseName.
''' </summary>
Public Class CreateNewDatabase
    Public SQLServer As String
    Public User As String
    Public Password As String

    Private Sub CreateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateButton.Click
        If NewName.Text = "" Then
            MsgBox("You must name the database before you can create it.", MsgBoxStyle.Exclamation, "Name Database")
            Exit Sub
        End If
        Dim Creator As New DataService
        With Creator.DatabaseSettings
            If User <> "" Then
                .SQLAuthenticationMode = Database_Settings.enum_SQLAuthenticationMode.SQL
            Else
                .SQLAuthenticationMode = Database_Settings.enum_SQLAuthenticationMode.Windows
            End If
            .ServerName = SQLServer
            .DataBaseName = "master"
            .UserName = User
            .Password = Password
        End With
        Me.Cursor = Cursors.WaitCursor
        Creator.CreateDatabase(NewName.Text)
        Me.Cursor = Cursors.Default
        Form_AddModifyDataSource.DatabaseName.Text = NewName.Text
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
