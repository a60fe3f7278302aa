' Stand-in for the web browser that the search results open (the options file's DefBrowser).
' It opens nothing: it only appends each address it is given, one a line, to BrowserStub.log in
' its own folder.
Imports System.IO

Module Program
    Sub Main(ByVal Args() As String)
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BrowserStub.log"), String.Join(" ", Args) & Environment.NewLine)
    End Sub
End Module
