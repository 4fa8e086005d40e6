''' <summary>MailBodyGenerator_Expressions as the workflow runtime calls it.</summary>
Public Class ExpressionRootTests
    ' The six expression texts as the workflow holds them: each Assign's target, then its value.
    Private Shared ReadOnly Texts As String() = XDocument.Load(Path.Combine(AppContext.BaseDirectory, "MailBodyGenerator.xaml")).Descendants().
        Where(Function(element) element.Name.LocalName.EndsWith("Argument")).Select(Function(element) element.Value.Trim("["c, "]"c)).ToArray()
    ''' <summary>
    ''' Same layout that Program.Run builds: the six arguments and then the variable, so HtmlTable
    ''' sits at index 6 unless outer names come first.
    ''' </summary>
    Private Shared ReadOnly Names As String() = {"out_SuccessBody", "in_HtmlTable", "out_ExceptionBody", "in_ReceiverName", "in_ProcessName", "in_SuccessMessage", "HtmlTable"}

    Private ReadOnly root As New MailBodyGenerator_Expressions(New System.Activities.Activity())
    Private ReadOnly references As New List(Of LocationReference)
    Private ReadOnly locations As New List(Of Location)

    ''' <summary>The workflow's locations, after the outer ones given, each holding a value of its own.</summary>
    Private Sub Workflow(ParamArray names As String())
        For Each name In names.Concat(ExpressionRootTests.Names)
            references.Add(New LocationReference(name, GetType(String)))
            ' Each value is its own name in angle brackets, e.g. "<in_ProcessName>", so a result
            ' shows which location was read.
            locations.Add(New Location With {.Value = "<" & name & ">"})
        Next
    End Sub

    ''' <summary>The id that CanExecuteExpression gives for the i-th text, or -1.</summary>
    Private Function IdOf(i As Integer, Optional text As String = Nothing, Optional isReference As Boolean? = Nothing) As Integer
        Dim id As Integer
        ' Texts alternate between target and value, so an even i is asked for as a reference by
        ' default.
        Dim matched = root.CanExecuteExpression(GetType(String), If(text, Texts(i)), If(isReference, i Mod 2 = 0), references, id)
        ' Checks on every call that a match gives an id of 0 or more and a refusal gives a
        ' negative one.
        Assert.Equal(matched, id >= 0)
        Return id
    End Function

    <Fact>
    Public Sub MatchesEachExactText()
        Workflow()
        ' Within each Assign the value text gets the lower id, e.g. text 1 gives 0 and text 0
        ' gives 1.
        Assert.Equal({1, 0, 3, 2, 5, 4}, Enumerable.Range(0, 6).Select(Function(i) IdOf(i)))
        Assert.Equal("VB", root.GetLanguage())
        Assert.Empty(root.GetRequiredLocations(2))
    End Sub

    <Fact>
    Public Sub RefusesEditedTextOtherKindAndMisfitLocations()
        Workflow()
        ' Collapsing the double space shows that matching is on the exact text.
        Assert.Equal(-1, IdOf(3, Texts(3).Replace("HtmlTable +  ", "HtmlTable + ")))
        ' The right text asked for as the other kind, reference or value, is refused.
        Assert.Equal(-1, IdOf(0, isReference:=False))
        Assert.Equal(-1, IdOf(1, isReference:=True))
        Dim id As Integer
        ' A refused match still sets the ByRef id to -1.
        Assert.False(root.CanExecuteExpression(GetType(Object), Texts(1), False, references, id))
        Assert.Equal(-1, id)
        ' Renaming or retyping a single location, or dropping the variable, is each enough to
        ' refuse a text that matched before.
        references(3) = New LocationReference("in_Receiver", GetType(String))
        Assert.Equal(-1, IdOf(5))
        references(3) = New LocationReference("in_ReceiverName", GetType(Integer))
        Assert.Equal(-1, IdOf(4))
        references.RemoveAt(6)
        Assert.Equal(-1, IdOf(1))
    End Sub

    <Fact>
    Public Sub OuterLocationsShiftTheWorkflowsOwn()
        ' Two outer locations come first, so the workflow's own are shifted by two and HtmlTable
        ' moves from index 6 to 8.
        Workflow("outer1", "outer2")
        Assert.Equal(4, IdOf(5))
        Dim context As New System.Activities.ActivityContext(references, locations)
        ' The value still reads the process and receiver names from their shifted places.
        Assert.StartsWith("Vedrørende <in_ProcessName><br><br>Kære <in_ReceiverName><br><br>", root.InvokeExpression(4, references, context))
        Assert.Equal(1, IdOf(0))
        ' Writing through the target Location of id 1 lands in HtmlTable at index 8, not at index
        ' 6.
        CType(root.InvokeExpression(1, references, context), Location).Value = "table"
        Assert.Equal(Of Object)("table", locations(8).Value)
    End Sub

    <Fact>
    Public Sub ResolvedLocationsGiveTheCachedValuesAndWriteThrough()
        Workflow()
        Dim context As New System.Activities.ActivityContext(references, locations)
        For Each i In {1, 3, 5}
            Dim id = IdOf(i)
            ' Both overloads agree: one resolves each reference through the context, the other
            ' takes the locations directly in the same order.
            Assert.Equal(Of Object)(root.InvokeExpression(id, references, context), root.InvokeExpression(id, locations))
        Next
        For Each i In {0, 2, 4}
            Dim id = IdOf(i)
            Dim target = CType(root.InvokeExpression(id, locations), Location)
            ' A target text is a bare location name, so its index in Names finds the cell it
            ' writes.
            Dim written = locations(Array.IndexOf(Names, Texts(i)))
            Assert.Equal(Of Object)(written.Value, target.Value)
            target.Value = "written " & id
            Assert.Equal(Of Object)("written " & id, written.Value)
        Next
        ' Id 6 is past the six expressions and gives Nothing from both overloads instead of
        ' throwing.
        Assert.Null(root.InvokeExpression(6, locations))
        Assert.Null(root.InvokeExpression(6, references, context))
    End Sub

    ''' <summary>Puts each location's value in place of the property that a tree reads.</summary>
    Private Class BindProperties
        Inherits ExpressionVisitor
        Public Values As IDictionary(Of String, Object)

        Protected Overrides Function VisitMember(node As MemberExpression) As Expression
            ' Replaces every member read with that location's value as a string constant, so the
            ' tree can be compiled and run without a data context.
            Return Expression.Constant(Values(node.Member.Name), GetType(String))
        End Function
    End Class

    <Fact>
    Public Sub TreesComputeWhatTheExpressionsDo()
        Workflow()
        Dim binder As New BindProperties With {.Values = Names.Zip(locations, Function(name, location) (name, location.Value)).ToDictionary(Function(pair) pair.name, Function(pair) pair.Item2)}
        For i = 0 To 5
            Dim id = IdOf(i)
            ' The trees take no parameters and read their locations only through members, which
            ' the binder replaces.
            Dim tree = CType(root.GetExpressionTreeForExpression(id, references), Expression(Of Func(Of String)))
            Assert.Empty(tree.Parameters)
            Dim value = root.InvokeExpression(id, locations)
            ' For a target, the tree is compared with the current value of the Location that the
            ' expression returns.
            Assert.Equal(Of Object)(If(TypeOf value Is Location, CType(value, Location).Value, value), CType(binder.Visit(tree), Expression(Of Func(Of String))).Compile()())
        Next
        ' No tree exists for id 6 either.
        Assert.Null(root.GetExpressionTreeForExpression(6, references))
    End Sub
End Class
