''' <summary>
''' Does the workflow host's part for MailBodyGenerator.xaml: reads its arguments, variable and
''' assignments, binds the in-arguments from name=value words, runs each Assign through the
''' compiled expressions and prints the out-arguments.
''' </summary>
Public Module Program
    Private ReadOnly Xaml As XNamespace = "http://schemas.microsoft.com/winfx/2006/xaml"
    Private ReadOnly Activities As XNamespace = "http://schemas.microsoft.com/netfx/2009/xaml/activities"

    Public Function Main(args As String()) As Integer
        Return Run(Path.Combine(AppContext.BaseDirectory, "MailBodyGenerator.xaml"), args, Console.Out)
    End Function

    ''' <summary>
    ''' Returns 0 after printing one "name: value" line per out-argument, or returns 1 after a
    ''' single message line when a word names no declared in-argument or an expression has no
    ''' compiled match.
    ''' </summary>
    Public Function Run(workflowPath As String, args As String(), output As TextWriter) As Integer
        Dim workflow = XDocument.Load(workflowPath)
        ' Arguments first, in declared order, then the variable; their kind is InArgument or OutArgument.
        Dim references As New List(Of LocationReference)
        Dim kinds As New List(Of String)
        For Each member In workflow.Root.Element(Xaml + "Members").Elements(Xaml + "Property")
            ' A Type such as InArgument(x:String) splits on both parentheses into the kind at
            ' index 0 and the XAML type name at index 1.
            Dim type = member.@Type.Split("("c, ")"c)
            references.Add(New LocationReference(member.@Name, ClrType(type(1))))
            kinds.Add(type(0))
        Next
        For Each variable In workflow.Descendants(Activities + "Variable")
            references.Add(New LocationReference(variable.@Name, ClrType(variable.Attribute(Xaml + "TypeArguments").Value)))
            kinds.Add("Variable")
        Next
        ' Gives one empty Location per reference at the same index, so references, kinds and
        ' locations stay parallel, and an in-argument no word binds keeps Nothing.
        Dim locations As List(Of Location) = references.Select(Function(reference) New Location()).ToList()

        For Each word In args
            ' Splits at the first = only, so a value may itself contain = signs, and
            ' "in_HtmlTable=" binds an empty string.
            Dim parts = word.Split("="c, 2)
            Dim index = references.FindIndex(Function(reference) reference.Name = parts(0))
            ' Out-arguments and the variable cannot be set this way; a name given twice keeps its
            ' last value.
            If index < 0 OrElse kinds(index) <> "InArgument" Then
                output.WriteLine($"The workflow declares no in-argument '{parts(0)}'.")
                Return 1
            End If
            locations(index).Value = parts(1)
        Next

        Dim expressions As New MailBodyGenerator_Expressions(New System.Activities.Activity())
        ' The context wraps the same lists, so values written by Assigns are the ones printed at
        ' the end.
        Dim context As New System.Activities.ActivityContext(references, locations)
        For Each assign In workflow.Descendants(Activities + "Assign")
            ' The value's expression first, then the target's.
            Dim ids As New List(Of Integer)
            ' The order matters: ids(0) must be the value and ids(1) the target, and only the
            ' target is asked for as a reference.
            For Each part In {"Value", "To"}
                Dim argument = assign.Element(Activities + ("Assign." & part)).Elements().Single()
                ' Strips the enclosing brackets of "[expr]"; the rest must equal a compiled text
                ' exactly, since changing one space already leaves it unmatched.
                Dim text = argument.Value.Substring(1, argument.Value.Length - 2)
                Dim id As Integer
                If Not expressions.CanExecuteExpression(ClrType(argument.Attribute(Xaml + "TypeArguments").Value), text, part = "To", references, id) Then
                    output.WriteLine($"Expression not compiled: {text}")
                    Return 1
                End If
                ids.Add(id)
            Next
            Dim value = expressions.InvokeExpression(ids(0), references, context)
            ' The target expression yields a Location, and setting its Value writes the referenced
            ' cell, so a later Assign that reads that name sees the new value.
            CType(expressions.InvokeExpression(ids(1), references, context), Location).Value = value
        Next

        For index = 0 To references.Count - 1
            If kinds(index) = "OutArgument" Then output.WriteLine($"{references(index).Name}: {locations(index).Value}")
        Next
        Return 0
    End Function

    ''' <summary>The CLR type of a XAML type name such as x:String.</summary>
    Private Function ClrType(name As String) As Type
        ' "x:String" becomes "System.String"; a type outside the System namespace gives Nothing
        ' from Type.GetType.
        Return Type.GetType("System." & name.Substring(name.IndexOf(":"c) + 1))
    End Function
End Module
