Option Compare Text

''' <summary>
''' Runs the commands typed into MunchConsole's command line.
''' </summary>
Module Scripting
    Public Function ExecuteCommand(ByVal CommandText As String)
        Dim Verb As String
        Dim Argument As String = ""
        ' The verb ends at the first space of the trimmed text, so "start  Alpha " gives i = 6,
        ' verb "start" and argument "Alpha"; with no space i is 0 and the whole text is the verb.
        Dim i As Integer = InStr(Trim(CommandText), " ")

        Try
            If i > 0 Then
                Verb = Left(Trim(CommandText), i - 1)
                Argument = Trim(Mid(Trim(CommandText), i + 1))
            Else
                Verb = Trim(CommandText)
            End If

            ' Under Option Compare Text the verbs match in any case, so "STOP Alpha" also stops
            ' Alpha.
            Select Case Verb
                Case "start"
                    Form_Display.StartCrawler(Argument, Sess_Mgr.GetSession(Argument).Workers)
                    MConsole.WriteLine("Started " & Argument)
                Case "stop"
                    GStats.EndSession(Argument)
                    MConsole.WriteLine("Stopped " & Argument)
                Case "sessions"
                    For Each SessionName As String In Sess_Mgr.GetSessionList
                        MConsole.WriteLine(SessionName)
                    Next
                Case Else
                    MConsole.WriteLine("Unknown command: " & CommandText)
            End Select
        Catch ex As Exception
            ' Failures are logged and echoed to the console rather than passed to the caller.
            ELog.AddError(ex, "None Provided")
            MConsole.WriteLine("Error: " & ex.Message)
        End Try
    End Function
End Module
