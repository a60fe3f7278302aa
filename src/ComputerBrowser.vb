' Lets the user pick a server from the Windows network and returns the choice to the data source
' form. On load, PopADS walks the WinNT provider's domains into top-level tree nodes, each holding
' its computers as children. The OK button copies the selected node's text into
' Form_AddModifyDataSource.SelectedServerAddress; the cancel button writes Cancel there.
Option Compare Text

Imports System.DirectoryServices

Public Class ComputerBrowser

    Function PopADS()

        Dim oAllDomains As New DirectoryEntry
        Dim oEachDomain As New DirectoryEntry

        Try

            oAllDomains.Path = "WinNT:"

            For Each oEachDomain In oAllDomains.Children

                ' Option Compare Text makes these schema class matches case-insensitive; children
                ' of other classes are skipped.
                Select Case oEachDomain.SchemaClassName
                    Case "Domain"
                        Dim DomainNode As New TreeNode(oEachDomain.Name)
                        TreeView1.Nodes.AddRange(New TreeNode() {DomainNode})
                        '---------------------------------------------------------
                        Dim oEachComputer As DirectoryEntry
                        Dim aDC As New DirectoryEntry
                        aDC.Path = "WinNT://" & oEachDomain.Name
                        For Each oEachComputer In aDC.Children
                            Dim ComputerNode As New TreeNode(oEachComputer.Name)
                            Select Case oEachComputer.SchemaClassName

                                Case "Computer"
                                    DomainNode.Nodes.Add(ComputerNode)
                            End Select
                            oEachComputer.Dispose()
                        Next
                        aDC.Dispose()
                        '---------------------------------------------------------
                End Select
                oEachDomain.Dispose()
            Next

        Catch ex As Exception
            ' A failure anywhere ends the whole walk, leaving the nodes already added in the tree.
            MsgBox("Error While Reading Directories")
        Finally
            oAllDomains.Dispose()
            oAllDomains = Nothing
        End Try


    End Function

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub ComputerBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopADS()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' With nothing selected, SelectedNode is Nothing and the exception is swallowed, so
            ' the form closes with the address unchanged; a selected domain node's name is copied
            ' like a computer's.
            If TreeView1.SelectedNode.Index <> -1 Then
                PublicDeclares.Form_AddModifyDataSource.SelectedServerAddress = TreeView1.SelectedNode.Text
            End If
        Catch
        End Try

        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        PublicDeclares.Form_AddModifyDataSource.SelectedServerAddress = "Cancel"
        Me.Close()
    End Sub

    Private Sub Label21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label21.Click

    End Sub

End Class
