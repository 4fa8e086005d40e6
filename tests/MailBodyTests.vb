''' <summary>The mail bodies, through the start's run function on the shipped workflow.</summary>
Public Class MailBodyTests
    Private Shared ReadOnly WorkflowPath As String = Path.Combine(AppContext.BaseDirectory, "MailBodyGenerator.xaml")
    Private Const Footer As String = "Venlig hilsen<br>TALDAVIO<br><br><font size='2' color='black'><strong>*Denne e-mail er autogenereret og kan ikke besvares. Oplever du fejl, eller har du spørgsmål til produktet, kan TALDAVIO support & DevOps team kontaktes på mail: Support@taldavio.example</strong></font>"

    ''' <summary>
    ''' Runs the start against a StringWriter and keeps only non-empty lines, so out_SuccessBody,
    ''' declared first, is Lines(0).
    ''' </summary>
    Private Shared Function Run(workflowPath As String, ParamArray args As String()) As (Code As Integer, Lines As String())
        Dim output As New StringWriter()
        Dim code = Program.Run(workflowPath, args, output)
        Return (code, output.ToString().Split(Environment.NewLine, StringSplitOptions.RemoveEmptyEntries))
    End Function

    <Theory>
    <InlineData("<table><tr><td>42</td></tr></table>", "<br><table><tr><td>42</td></tr></table>")>
    <InlineData("", "")>
    Public Sub SuccessBodyPutsOneBreakBeforeATable(table As String, expected As String)
        Dim result = Run(WorkflowPath, "in_ProcessName=Fakturering", "in_ReceiverName=Anna", "in_SuccessMessage=Alle fakturaer er sendt.", "in_HtmlTable=" & table)
        Assert.Equal(0, result.Code)
        ' A non-empty table gets one extra "<br>" before it, while an empty one adds nothing
        ' between the message and the closing break.
        Assert.Equal("out_SuccessBody: Vedrørende Fakturering<br><br>Kære Anna<br><br>Alle fakturaer er sendt.<br>" & expected & "<br>" & Footer, result.Lines(0))
    End Sub

    <Fact>
    Public Sub ExceptionBodyNamesProcessAndReceiver()
        ' in_SuccessMessage and in_HtmlTable stay unbound, yet the exception body is still printed
        ' as the second line.
        Dim result = Run(WorkflowPath, "in_ProcessName=Løn", "in_ReceiverName=Bo")
        Assert.Equal("out_ExceptionBody: Vedrørende Løn<br><br>Kære Bo<br><br>Processen er fejlet med en ukendt fejl.<br><br>TALDAVIO's supportteam er underrettet, og kigger på fejlen hurtigst muligt.<br><br>" & Footer, result.Lines(1))
    End Sub

    <Fact>
    Public Sub StartRefusesUndeclaredInputsAndUncompiledExpressions()
        Assert.Equal(1, Run(WorkflowPath, "in_Unknown=1").Code)
        ' Naming an out-argument is refused just like an unknown name.
        Assert.Equal(1, Run(WorkflowPath, "out_SuccessBody=1").Code)
        Dim edited = Path.GetTempFileName()
        ' A copy with one double space collapsed no longer matches its compiled text, so Run stops
        ' at that Assign with code 1 and a single line.
        File.WriteAllText(edited, File.ReadAllText(WorkflowPath).Replace("HtmlTable +  ", "HtmlTable + "))
        Dim result = Run(edited)
        Assert.Equal(1, result.Code)
        Assert.StartsWith("Expression not compiled: ""Vedrørende", result.Lines.Single())
    End Sub
End Class
