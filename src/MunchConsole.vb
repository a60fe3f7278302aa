''' <summary>
''' Windows Forms console window: WriteLine appends a line to ConsoleText and scrolls to it, and
''' pressing Enter in CommandLine sends that box's text to Scripting.ExecuteCommand.
''' </summary>
Public Class MunchConsole
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Function WriteLine(ByVal LineToWrite As String)


        ' Above 2000 characters the box is emptied before appending, which bounds its size; at
        ' 2001 characters only the new line remains.
        If ConsoleText.TextLength > 2000 Then
            ConsoleText.Clear()
        End If

        Try
            ConsoleText.Text += LineToWrite + vbCrLf
            ' Moving the selection to the end lets ScrollToCaret bring the newest line into view.
            ConsoleText.SelectionStart = Len(ConsoleText.Text) - 1
            ConsoleText.SelectionLength = Len(ConsoleText.Text)

            ConsoleText.ScrollToCaret()
        Catch

            ' Any failure while appending or scrolling empties the box instead of raising an
            ' error.
            ConsoleText.Clear()
        End Try

    End Function

    Private Sub CommandLine_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLine.TextChanged

    End Sub

    Private Sub CommandLine_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CommandLine.KeyPress

        If e.KeyChar = ControlChars.Cr Then
            ' Setting Handled stops the default processing of Enter, and CommandLine keeps its
            ' text after the command runs.
            e.Handled = True

            Scripting.ExecuteCommand(CommandLine.Text)


        End If

    End Sub

    Private Sub ConsoleText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsoleText.TextChanged

    End Sub

    Private Sub MunchConsole_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
