Option Compare Text

''' <summary>
''' Lists the entries of Data\ErrorLog.XML.
''' </summary>
Public Class ErrorLogForm
    Private Sub ErrorLogForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ELog.ListErrors(ListView1)
        Catch ex As Exception
            ' A failure while listing is logged through ELog rather than shown, and the form still
            ' opens.
            ELog.AddError(ex, "None Provided")
        End Try
    End Sub
End Class
