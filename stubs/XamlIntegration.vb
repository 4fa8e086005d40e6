' Stand-in for the workflow runtime's System.Activities library: the compiled-expression contracts
' that MailBodyGenerator_Expressions implements and inherits.
Namespace System.Activities.XamlIntegration

    Public Interface ICompiledExpressionRoot
        Function GetLanguage() As String
        Function InvokeExpression(expressionId As Integer, locations As IList(Of LocationReference), activityContext As ActivityContext) As Object
        Function InvokeExpression(expressionId As Integer, locations As IList(Of Location)) As Object
        Function CanExecuteExpression(type As Type, expressionText As String, isReference As Boolean, locations As IList(Of LocationReference), ByRef expressionId As Integer) As Boolean
        Function GetRequiredLocations(expressionId As Integer) As IList(Of String)
        Function GetExpressionTreeForExpression(expressionId As Integer, locationReferences As IList(Of LocationReference)) As Expression
    End Interface

    ''' <summary>The locations that compiled expressions read and write, by index.</summary>
    Public MustInherit Class CompiledDataContext
        Private ReadOnly locations As IList(Of Location)

        Protected Sub New(locationReferences As IList(Of LocationReference), activityContext As ActivityContext)
            Me.New(locationReferences.Select(Function(reference) activityContext.GetLocation(reference)).ToList())
        End Sub

        Protected Sub New(locations As IList(Of Location))
            Me.locations = locations
        End Sub

        ''' <summary>For expression trees only: holds no values.</summary>
        Protected Sub New(locationReferences As IList(Of LocationReference))
        End Sub

        Protected Function GetVariableValue(index As Integer) As Object
            Return locations(index).Value
        End Function

        Protected Sub SetVariableValue(index As Integer, value As Object)
            locations(index).Value = value
        End Sub

        Protected Overridable Sub GetValueTypeValues()
        End Sub

        Protected Overridable Sub SetValueTypeValues()
        End Sub

        Public Function GetLocation(Of T)(getMethod As Func(Of T), setMethod As Action(Of T), expressionId As Integer, compiledRootActivity As Activity, activityContext As ActivityContext) As Location
            Return GetLocation(getMethod, setMethod)
        End Function

        Public Function GetLocation(Of T)(getMethod As Func(Of T), setMethod As Action(Of T)) As Location
            Return New Location(Of T)(getMethod, setMethod)
        End Function

        ''' <summary>
        ''' This stub returns the tree unchanged, whereas the library's version rewrites the
        ''' expression tree before it is returned.
        ''' </summary>
        Protected Function RewriteExpressionTree(tree As Expression) As Expression
            Return tree
        End Function

        Protected Shared Function GetDataContextActivities(compiledRoot As Activity, forImplementation As Boolean) As Object
            Return compiledRoot
        End Function

        Protected Shared Function GetCompiledDataContextCache(dataContextActivities As Object, activityContext As ActivityContext, compiledRoot As Activity, forImplementation As Boolean, compiledDataContextCount As Integer) As CompiledDataContext()
            If activityContext.CompiledDataContexts Is Nothing Then
                activityContext.CompiledDataContexts = New CompiledDataContext(compiledDataContextCount - 1) {}
            End If
            Return activityContext.CompiledDataContexts
        End Function
    End Class

End Namespace
