' Compiles and evaluates six String expressions that build HTML mail bodies from workflow
' arguments and variables. Three are read-only values: an optional line break plus table, a
' success body and a failure body. The other three are writable references to HtmlTable,
' out_SuccessBody and out_ExceptionBody. The runtime first calls CanExecuteExpression to map an
' expression's exact text, type and reference kind to an id, and that call validates the variable
' layout; it then calls InvokeExpression or GetExpressionTreeForExpression with the id. Each
' access mode has its own three-level chain of private data-context classes, which map every named
' variable to a slot in the location list shifted by a common offset. The shared expected-count
' fields that Validate writes feed the offset the constructors compute, so validation has to run
' before contexts are built.
Imports System.Activities
Imports System.Activities.XamlIntegration
Imports System.ComponentModel
Imports System.Linq.Expressions

''' <summary>
''' Root object handed to the workflow runtime through ICompiledExpressionRoot. Each instance is
''' bound to one root activity, and it fetches that activity's data-context lookup lazily and keeps
''' it in dataContextActivities for reuse.
''' </summary>
Public Class MailBodyGenerator_Expressions
    Implements ICompiledExpressionRoot

    #Region "Constructors"

    ''' <summary>
    ''' Requires a root activity because every cache lookup and location call in InvokeExpression
    ''' passes it on. A Nothing root fails here at once with ArgumentNullException, not later inside
    ''' an expression call.
    ''' </summary>
    Public Sub New(ByVal rootActivity As Activity)
        If rootActivity Is Nothing Then
            Throw New ArgumentNullException("rootActivity")
        End If
        Me.rootActivity = rootActivity
    End Sub

    #End Region

    #Region "Public Methods"

    ''' <summary>
    ''' Reports the expression language as the fixed string VB, whatever the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function GetLanguage() As String Implements ICompiledExpressionRoot.GetLanguage
        Return "VB"
    End Function

    ''' <summary>
    ''' Evaluates the expression with the given id inside a running activity. Read-only ids 0, 2 and
    ''' 4 return the computed string itself. Writable ids 1, 3 and 5 return a Location of String,
    ''' and its get and set go through the matching ValueType___ExprN delegates. Contexts are kept
    ''' per activity context in a two-slot array from the base-class cache, so repeated calls reuse
    ''' one context per access mode. Any id other than 0 to 5 falls through to Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function InvokeExpression(ByVal expressionId As Integer, ByVal locations As IList(Of LocationReference), ByVal activityContext As ActivityContext) As Object Implements ICompiledExpressionRoot.InvokeExpression
        ' Resolved only on first use and then kept for the life of this object. forImplementation
        ' is True from construction on, so the lookup and every later cache call use the same
        ' flag.
        If Me.dataContextActivities Is Nothing Then
            Me.dataContextActivities = MailBodyGenerator_Expressions_TypedDataContext0_ForReadOnly.GetDataContextActivitiesHelper(Me.rootActivity, Me.forImplementation)
        End If
        If (expressionId = 0) Then
            ' The count 2 sizes the cache array. Slot 0 holds the read-only context shared by ids
            ' 0, 2 and 4, and slot 1 holds the writable context shared by ids 1, 3 and 5. Each
            ' helper variant forwards to the same base method with the same arguments, so the
            ' choice of class here does not change the array returned.
            Dim compiledDataContexts As CompiledDataContext() = MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper( _
                        Me.dataContextActivities, _
                        activityContext, _
                        Me.rootActivity, _
                        Me.forImplementation, _
                        2)
            ' Built only when the slot is empty. True makes the constructor compute the offset
            ' from the count Validate stored; for example, 9 locations against an expected 7 give
            ' offset 2.
            If (compiledDataContexts(0) Is Nothing) Then
                compiledDataContexts(0) = New MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly(locations, activityContext, True)
            End If
            ' The cast relies on slot 0 only ever holding the read-only type. A writable context
            ' stored there would be an unrelated class and make this CType throw
            ' InvalidCastException.
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly = CType(compiledDataContexts(0), MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly)
            ' Refreshes value-type values, then returns either an empty string or a line break
            ' followed by in_HtmlTable.
            Return dataContext.ValueType___Expr0Get()
        End If
        ' Writable ids use the other class chain and the other cache slot.
        If (expressionId = 1) Then
            Dim compiledDataContexts As CompiledDataContext() = MailBodyGenerator_Expressions_TypedDataContext2.GetCompiledDataContextCacheHelper( _
                        Me.dataContextActivities, _
                        activityContext, _
                        Me.rootActivity, _
                        Me.forImplementation, _
                        2)
            ' Keeping slot 1 for the writable context lets the read-only and writable ids of one
            ' activity each share a single context without overwriting one another.
            If (compiledDataContexts(1) Is Nothing) Then
                compiledDataContexts(1) = New MailBodyGenerator_Expressions_TypedDataContext2(locations, activityContext, True)
            End If
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2 = CType(compiledDataContexts(1), MailBodyGenerator_Expressions_TypedDataContext2)
            ' Passing expressionId, the root activity and the activity context lets the base class
            ' produce a location bound to this expression in this activity. Reads and writes of
            ' that location run through the HtmlTable getter and setter delegates.
            Return dataContext.GetLocation(Of String)(AddressOf dataContext.ValueType___Expr1Get, AddressOf dataContext.ValueType___Expr1Set, expressionId, Me.rootActivity, activityContext)
        End If
        If (expressionId = 2) Then
            Dim compiledDataContexts As CompiledDataContext() = MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper( _
                        Me.dataContextActivities, _
                        activityContext, _
                        Me.rootActivity, _
                        Me.forImplementation, _
                        2)
            If (compiledDataContexts(0) Is Nothing) Then
                compiledDataContexts(0) = New MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly(locations, activityContext, True)
            End If
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly = CType(compiledDataContexts(0), MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly)
            ' Builds the success body from process name, receiver name, success message and the
            ' HtmlTable variable in slot 6.
            Return dataContext.ValueType___Expr2Get()
        End If
        If (expressionId = 3) Then
            Dim compiledDataContexts As CompiledDataContext() = MailBodyGenerator_Expressions_TypedDataContext2.GetCompiledDataContextCacheHelper( _
                        Me.dataContextActivities, _
                        activityContext, _
                        Me.rootActivity, _
                        Me.forImplementation, _
                        2)
            If (compiledDataContexts(1) Is Nothing) Then
                compiledDataContexts(1) = New MailBodyGenerator_Expressions_TypedDataContext2(locations, activityContext, True)
            End If
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2 = CType(compiledDataContexts(1), MailBodyGenerator_Expressions_TypedDataContext2)
            ' Same shape as id 1, but the delegates target out_SuccessBody, so a write stores the
            ' finished success body in that variable's slot.
            Return dataContext.GetLocation(Of String)(AddressOf dataContext.ValueType___Expr3Get, AddressOf dataContext.ValueType___Expr3Set, expressionId, Me.rootActivity, activityContext)
        End If
        If (expressionId = 4) Then
            Dim compiledDataContexts As CompiledDataContext() = MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper( _
                        Me.dataContextActivities, _
                        activityContext, _
                        Me.rootActivity, _
                        Me.forImplementation, _
                        2)
            If (compiledDataContexts(0) Is Nothing) Then
                compiledDataContexts(0) = New MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly(locations, activityContext, True)
            End If
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly = CType(compiledDataContexts(0), MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly)
            ' Builds the failure body, whose only variable parts are the process name and the
            ' receiver name.
            Return dataContext.ValueType___Expr4Get()
        End If
        If (expressionId = 5) Then
            Dim compiledDataContexts As CompiledDataContext() = MailBodyGenerator_Expressions_TypedDataContext2.GetCompiledDataContextCacheHelper( _
                        Me.dataContextActivities, _
                        activityContext, _
                        Me.rootActivity, _
                        Me.forImplementation, _
                        2)
            If (compiledDataContexts(1) Is Nothing) Then
                compiledDataContexts(1) = New MailBodyGenerator_Expressions_TypedDataContext2(locations, activityContext, True)
            End If
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2 = CType(compiledDataContexts(1), MailBodyGenerator_Expressions_TypedDataContext2)
            ' Writable reference to out_ExceptionBody, which is where the failure body is stored.
            Return dataContext.GetLocation(Of String)(AddressOf dataContext.ValueType___Expr5Get, AddressOf dataContext.ValueType___Expr5Set, expressionId, Me.rootActivity, activityContext)
        End If
        ' Reached for any id that CanExecuteExpression does not hand out, including its -1 result.
        Return Nothing
    End Function

    ''' <summary>
    ''' Variant that receives actual Location objects instead of references plus an activity
    ''' context. It builds a new context on every call, with no cache. It picks the same getter or
    ''' setter pair per id as the other overload. The offset still comes from the shared expected
    ''' count, so this path depends on Validate having run for the same layout.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function InvokeExpression(ByVal expressionId As Integer, ByVal locations As IList(Of Location)) As Object Implements ICompiledExpressionRoot.InvokeExpression
        If (expressionId = 0) Then
            ' True asks the constructor to compute the offset as locations.Count minus the shared
            ' count of 7 left by validation; with exactly seven locations the offset is 0.
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly = New MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly(locations, True)
            Return dataContext.ValueType___Expr0Get()
        End If
        If (expressionId = 1) Then
            ' This context is discarded after the call, so the only lasting effect of a write is
            ' on the Location values in the list.
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2 = New MailBodyGenerator_Expressions_TypedDataContext2(locations, True)
            ' This GetLocation overload takes only the two delegates, with no expression id, root
            ' or activity context.
            Return dataContext.GetLocation(Of String)(AddressOf dataContext.ValueType___Expr1Get, AddressOf dataContext.ValueType___Expr1Set)
        End If
        If (expressionId = 2) Then
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly = New MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly(locations, True)
            Return dataContext.ValueType___Expr2Get()
        End If
        If (expressionId = 3) Then
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2 = New MailBodyGenerator_Expressions_TypedDataContext2(locations, True)
            Return dataContext.GetLocation(Of String)(AddressOf dataContext.ValueType___Expr3Get, AddressOf dataContext.ValueType___Expr3Set)
        End If
        If (expressionId = 4) Then
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly = New MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly(locations, True)
            Return dataContext.ValueType___Expr4Get()
        End If
        If (expressionId = 5) Then
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2 = New MailBodyGenerator_Expressions_TypedDataContext2(locations, True)
            Return dataContext.GetLocation(Of String)(AddressOf dataContext.ValueType___Expr5Get, AddressOf dataContext.ValueType___Expr5Set)
        End If
        ' Unknown ids return Nothing, as in the other overload.
        Return Nothing
    End Function

    ''' <summary>
    ''' Maps an expression to an id. It checks, in order, whether the expression is a reference,
    ''' whether its type is String, whether its text matches character for character, and whether
    ''' the locations have the expected names and types. Because AndAlso short-circuits, Validate,
    ''' which writes the shared counts, runs only once the text has matched. For id 2 an exact match
    ''' includes the two spaces after "HtmlTable +", so reformatting that expression gives the -1
    ''' result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function CanExecuteExpression(ByVal type As Type, ByVal expressionText As String, ByVal isReference As Boolean, ByVal locations As IList(Of LocationReference), ByRef expressionId As Integer) As Boolean Implements ICompiledExpressionRoot.CanExecuteExpression
        ' Id 0 is a read-only String whose text is the conditional that yields an empty string or
        ' a break plus in_HtmlTable. Validation uses the read-only chain, which covers all seven
        ' slots.
        If ((isReference = False) _
                    AndAlso ((type = GetType(System.String)) AndAlso _
                    ((expressionText = "if(string.IsNullOrEmpty(in_HtmlTable),""""," + ("""<br>"" + in_HtmlTable)")) AndAlso MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly.Validate( _
                locations, _
                True, _
                0)))) Then
            expressionId = 0
            Return True
        End If
        ' Id 1 is the bare name HtmlTable used as a reference, so the writable chain validates the
        ' same seven-slot layout.
        If ((isReference = True) _
                    AndAlso ((type = GetType(System.String)) AndAlso _
                    ((expressionText = "HtmlTable") AndAlso MailBodyGenerator_Expressions_TypedDataContext2.Validate( _
                locations, _
                True, _
                0)))) Then
            expressionId = 1
            Return True
        End If
        ' Id 2 is the long concatenation for a successful run. It reads HtmlTable, the variable in
        ' slot 6, not the in_HtmlTable argument used by id 0.
        If ((isReference = False) _
                    AndAlso ((type = GetType(System.String)) AndAlso _
                    ((expressionText = ("""Vedrørende "" + in_ProcessName + ""<br><br>Kære "" + in_ReceiverName + ""<br><br>"" + in_SuccessMessage + ""<br>"" + HtmlTable +  " + ("""<br>Venlig hilsen<br>TALDAVIO<br><br><font size='2' color='black'><strong>*Denne e-mail er autogenereret og kan ikke besvares. Oplever du fejl, eller har du spørgsmål til produktet, kan TALDAVIO support & DevOps team kontaktes på mail: Support@taldavio.example</strong></font>"""))) AndAlso MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly.Validate( _
                locations, _
                True, _
                0)))) Then
            expressionId = 2
            Return True
        End If
        ' Id 3 is a reference to out_SuccessBody, where the success body is written.
        If ((isReference = True) _
                    AndAlso ((type = GetType(System.String)) AndAlso _
                    ((expressionText = "out_SuccessBody") AndAlso MailBodyGenerator_Expressions_TypedDataContext2.Validate( _
                locations, _
                True, _
                0)))) Then
            expressionId = 3
            Return True
        End If
        ' Id 4 is the failure concatenation, with in_ProcessName and in_ReceiverName as its only
        ' variable parts.
        If ((isReference = False) _
                    AndAlso ((type = GetType(System.String)) AndAlso _
                    ((expressionText = ("""Vedrørende "" + in_ProcessName + ""<br><br>Kære "" + in_ReceiverName + ""<br><br>Processen er fejlet med en ukendt fejl.<br><br>TALDAVIO's supportteam er underrettet, og kigger på fejlen hurtigst muligt.<br><br>Venlig hilsen<br>TALDAVIO<br><br><font size='2' color='black'><strong>*Denne e-mail er autogenereret og kan ikke besvares. Oplever du fejl, eller har du spørgsmål til produktet, kan TALDAVIO support & DevOps team kontaktes på mail: Support@taldavio.example</strong></font>""")) AndAlso MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly.Validate( _
                locations, _
                True, _
                0)))) Then
            expressionId = 4
            Return True
        End If
        ' Id 5 is a reference to out_ExceptionBody.
        If ((isReference = True) _
                    AndAlso ((type = GetType(System.String)) AndAlso _
                    ((expressionText = "out_ExceptionBody") AndAlso MailBodyGenerator_Expressions_TypedDataContext2.Validate( _
                locations, _
                True, _
                0)))) Then
            expressionId = 5
            Return True
        End If
        ' No match. The out parameter is still assigned, to -1, so callers never see an id left
        ' over from an earlier call.
        expressionId = -1
        Return False
    End Function

    ''' <summary>
    ''' Returns a new empty list for every id, including ids that do not exist, so no locations are
    ''' demanded beyond the ones Validate already checked.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function GetRequiredLocations(ByVal expressionId As Integer) As IList(Of String) Implements ICompiledExpressionRoot.GetRequiredLocations
        Return New List(Of String)()
    End Function

    ''' <summary>
    ''' Builds a LINQ expression tree for the id instead of running it. Each call creates a new
    ''' context from references only. That constructor sets no offset, so locationsOffset stays at
    ''' its default 0 on every level. The tree embeds the context as a constant and reads variables
    ''' through its protected property getters. Unknown ids give Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function GetExpressionTreeForExpression(ByVal expressionId As Integer, ByVal locationReferences As IList(Of LocationReference)) As Expression Implements ICompiledExpressionRoot.GetExpressionTreeForExpression
        If (expressionId = 0) Then
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly = New MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly(locationReferences)
            Return dataContext.__Expr0GetTree()
        End If
        If (expressionId = 1) Then
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2 = New MailBodyGenerator_Expressions_TypedDataContext2(locationReferences)
            Return dataContext.__Expr1GetTree()
        End If
        If (expressionId = 2) Then
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly = New MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly(locationReferences)
            Return dataContext.__Expr2GetTree()
        End If
        If (expressionId = 3) Then
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2 = New MailBodyGenerator_Expressions_TypedDataContext2(locationReferences)
            Return dataContext.__Expr3GetTree()
        End If
        If (expressionId = 4) Then
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly = New MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly(locationReferences)
            Return dataContext.__Expr4GetTree()
        End If
        If (expressionId = 5) Then
            Dim dataContext As MailBodyGenerator_Expressions_TypedDataContext2 = New MailBodyGenerator_Expressions_TypedDataContext2(locationReferences)
            Return dataContext.__Expr5GetTree()
        End If
        Return Nothing
    End Function

    #End Region

    #Region "Private Fields"

    ''' <summary>
    ''' Assigned once in the constructor and passed to every cache and location call.
    ''' </summary>
    Private rootActivity As Activity
    ''' <summary>
    ''' Typed as Object because only the base class interprets it. It stays Nothing until the first
    ''' InvokeExpression that has an activity context.
    ''' </summary>
    Private dataContextActivities As Object
    ''' <summary>
    ''' This class never changes it, so every lookup and cache call passes True.
    ''' </summary>
    Private forImplementation As Boolean = True

    #End Region

    #Region "Private Classes"

    ''' <summary>
    ''' Bottom of the writable chain. It owns no variable slots, so its Validate only records an
    ''' expected count of 0. It keeps the offset that upper levels pass down, and it provides
    ''' helpers that forward to the base class's lookup and cache methods.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Private Class MailBodyGenerator_Expressions_TypedDataContext0
        Inherits CompiledDataContext

        ''' <summary>
        ''' Each class in the chain has its own private copy of the offset. The SetLocationsOffset
        ''' overrides pass one value down, so all copies agree.
        ''' </summary>
        Private locationsOffset As Integer
        ''' <summary>
        ''' Shared by all instances and written only by Validate. The constructors read whatever
        ''' value the last Validate call on this class stored.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' With True, the offset is the number of locations minus the expected count. Derived
        ''' classes pass False here, so the offset is computed once, at the top, with the full slot
        ''' count.
        ''' </summary>
        Public Sub New(ByVal locations As IList(Of LocationReference), ByVal activityContext As ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Same rule as above, applied to a list of actual Location values.
        ''' </summary>
        Public Sub New(ByVal locations As IList(Of Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Used only when building expression trees. No offset is set, so it stays 0.
        ''' </summary>
        Public Sub New(ByVal locationReferences As IList(Of LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Forwards unchanged to the base class. The root calls it once and keeps the result.
        ''' </summary>
        Friend Shared Function GetDataContextActivitiesHelper(ByVal compiledRoot As Activity, ByVal forImplementation As Boolean) As Object
            Return CompiledDataContext.GetDataContextActivities(compiledRoot, forImplementation)
        End Function

        ''' <summary>
        ''' Forwards to the base-class cache. compiledDataContextCount sets the length of the array
        ''' returned, which the root fixes at 2.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As ActivityContext, ByVal compiledRoot As Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As CompiledDataContext()
            Return CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Overridable, so a call made while constructing any level reaches the most-derived
        ''' override first, which then walks back down the chain.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
        End Sub

        ''' <summary>
        ''' Has no slots to check. After the count test it records 0 as this level's expected count
        ''' and returns True, whatever offset it was given.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As IList(Of LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount _
                        AndAlso (locationReferences.Count < 0)) Then
                Return False
            End If
            ' Derived constructors pass False, so this value is read only when this class is
            ' constructed directly.
            expectedLocationsCount = 0
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Read-only twin of the class above, at the bottom of the chain used by ids 0, 2 and 4. Its
    ''' shared count and offset are separate fields from the writable chain's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Private Class MailBodyGenerator_Expressions_TypedDataContext0_ForReadOnly
        Inherits CompiledDataContext

        Private locationsOffset As Integer
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Same offset rule as the writable bottom level. Derived read-only classes pass False, so
        ''' the top level computes the offset.
        ''' </summary>
        Public Sub New(ByVal locations As IList(Of LocationReference), ByVal activityContext As ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As IList(Of Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locationReferences As IList(Of LocationReference))
            MyBase.New(locationReferences)
        End Sub

        Friend Shared Function GetDataContextActivitiesHelper(ByVal compiledRoot As Activity, ByVal forImplementation As Boolean) As Object
            Return CompiledDataContext.GetDataContextActivities(compiledRoot, forImplementation)
        End Function

        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As ActivityContext, ByVal compiledRoot As Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As CompiledDataContext()
            Return CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
        End Sub

        ''' <summary>
        ''' Records 0 for the read-only bottom level and succeeds. The read-only middle level calls
        ''' it last.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As IList(Of LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount _
                        AndAlso (locationReferences.Count < 0)) Then
                Return False
            End If
            expectedLocationsCount = 0
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Middle of the writable chain. It maps the six workflow arguments to slots 0 to 5, each read
    ''' and written at slot index plus offset; with offset 2, for example, in_ProcessName is at
    ''' index 6. The top level adds slot 6 on top of these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Private Class MailBodyGenerator_Expressions_TypedDataContext1
        Inherits MailBodyGenerator_Expressions_TypedDataContext0

        ''' <summary>
        ''' This level's copy of the offset, and the only one its six properties read.
        ''' </summary>
        Private locationsOffset As Integer
        Private Shared expectedLocationsCount As Integer

        Public Sub New(ByVal locations As IList(Of LocationReference), ByVal activityContext As ActivityContext, ByVal computelocationsOffset As Boolean)
            ' False stops the base constructor from computing an offset with the bottom level's
            ' expected count of 0.
            MyBase.New(locations, activityContext, False)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As IList(Of Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, False)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locationReferences As IList(Of LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Slot 0. GetVariableValue returns Object, and the CType to String lets a Nothing value
        ''' through as Nothing.
        ''' </summary>
        Protected Property out_SuccessBody() As String
            Get
                Return CType(Me.GetVariableValue((0 + Me.locationsOffset)),String)
            End Get

            Set
                Me.SetVariableValue((0 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Slot 1, the optional table argument that id 0 reads.
        ''' </summary>
        Protected Property in_HtmlTable() As String
            Get
                Return CType(Me.GetVariableValue((1 + Me.locationsOffset)),String)
            End Get

            Set
                Me.SetVariableValue((1 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Slot 2, the variable that id 5 exposes as a reference.
        ''' </summary>
        Protected Property out_ExceptionBody() As String
            Get
                Return CType(Me.GetVariableValue((2 + Me.locationsOffset)),String)
            End Get

            Set
                Me.SetVariableValue((2 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Slot 3, the receiver name that both bodies insert after the greeting.
        ''' </summary>
        Protected Property in_ReceiverName() As String
            Get
                Return CType(Me.GetVariableValue((3 + Me.locationsOffset)),String)
            End Get

            Set
                Me.SetVariableValue((3 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Slot 4, the process name that both bodies open with.
        ''' </summary>
        Protected Property in_ProcessName() As String
            Get
                Return CType(Me.GetVariableValue((4 + Me.locationsOffset)),String)
            End Get

            Set
                Me.SetVariableValue((4 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Slot 5, the success message, used only by the success body.
        ''' </summary>
        Protected Property in_SuccessMessage() As String
            Get
                Return CType(Me.GetVariableValue((5 + Me.locationsOffset)),String)
            End Get

            Set
                Me.SetVariableValue((5 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base helper with an identical forward, so calls made through this class name
        ''' resolve here.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As ActivityContext, ByVal compiledRoot As Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As CompiledDataContext()
            Return CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the value in this level's field first, then hands it down so the bottom level's
        ''' field matches.
        ''' </summary>
        Public Overrides Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Checks the six argument slots by exact name and by type String. Called directly with
        ''' validateLocationCount True, it anchors the layout to the end of the list: 8 references
        ''' give offset 2, and indexes 2 to 7 are checked. Called from the top level with False, it
        ''' keeps the offset it is given. A list shorter than six returns False before any indexing.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As IList(Of LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount _
                        AndAlso (locationReferences.Count < 6)) Then
                Return False
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 6)
            End If
            ' Recorded before the name checks, so it is set even when a later check fails.
            expectedLocationsCount = 6
            ' This order has to match the slot numbers used by the properties above. A workflow
            ' whose arguments are renamed, retyped or reordered fails validation instead of
            ' reading the wrong slot.
            If ((locationReferences((offset + 0)).Name <> "out_SuccessBody") _
                        OrElse (locationReferences((offset + 0)).Type <> GetType(System.String))) Then
                Return False
            End If
            If ((locationReferences((offset + 1)).Name <> "in_HtmlTable") _
                        OrElse (locationReferences((offset + 1)).Type <> GetType(System.String))) Then
                Return False
            End If
            If ((locationReferences((offset + 2)).Name <> "out_ExceptionBody") _
                        OrElse (locationReferences((offset + 2)).Type <> GetType(System.String))) Then
                Return False
            End If
            If ((locationReferences((offset + 3)).Name <> "in_ReceiverName") _
                        OrElse (locationReferences((offset + 3)).Type <> GetType(System.String))) Then
                Return False
            End If
            If ((locationReferences((offset + 4)).Name <> "in_ProcessName") _
                        OrElse (locationReferences((offset + 4)).Type <> GetType(System.String))) Then
                Return False
            End If
            If ((locationReferences((offset + 5)).Name <> "in_SuccessMessage") _
                        OrElse (locationReferences((offset + 5)).Type <> GetType(System.String))) Then
                Return False
            End If
            ' Continues down the chain with the same offset and no count test, so the bottom level
            ' also records its count.
            Return MailBodyGenerator_Expressions_TypedDataContext0.Validate(locationReferences, False, offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only twin of the middle level. It has getters only and is validated and offset the same
    ''' way; the read-only bodies and trees read the arguments through it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Private Class MailBodyGenerator_Expressions_TypedDataContext1_ForReadOnly
        Inherits MailBodyGenerator_Expressions_TypedDataContext0_ForReadOnly

        Private locationsOffset As Integer
        Private Shared expectedLocationsCount As Integer

        Public Sub New(ByVal locations As IList(Of LocationReference), ByVal activityContext As ActivityContext, ByVal computelocationsOffset As Boolean)
            ' False again leaves the offset to the top read-only level, which uses the full count
            ' of 7.
            MyBase.New(locations, activityContext, False)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As IList(Of Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, False)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locationReferences As IList(Of LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Getter-only access to slot 0 plus offset. There is no setter, so this chain cannot
        ''' change variables.
        ''' </summary>
        Protected ReadOnly Property out_SuccessBody() As String
            Get
                Return CType(Me.GetVariableValue((0 + Me.locationsOffset)),String)
            End Get
        End Property

        Protected ReadOnly Property in_HtmlTable() As String
            Get
                Return CType(Me.GetVariableValue((1 + Me.locationsOffset)),String)
            End Get
        End Property

        Protected ReadOnly Property out_ExceptionBody() As String
            Get
                Return CType(Me.GetVariableValue((2 + Me.locationsOffset)),String)
            End Get
        End Property

        Protected ReadOnly Property in_ReceiverName() As String
            Get
                Return CType(Me.GetVariableValue((3 + Me.locationsOffset)),String)
            End Get
        End Property

        Protected ReadOnly Property in_ProcessName() As String
            Get
                Return CType(Me.GetVariableValue((4 + Me.locationsOffset)),String)
            End Get
        End Property

        Protected ReadOnly Property in_SuccessMessage() As String
            Get
                Return CType(Me.GetVariableValue((5 + Me.locationsOffset)),String)
            End Get
        End Property

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As ActivityContext, ByVal compiledRoot As Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As CompiledDataContext()
            Return CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Same hand-down as the writable middle level, keeping the read-only copies in step.
        ''' </summary>
        Public Overrides Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Same six-slot name and type check as the writable middle level. The read-only top level
        ''' calls it with its own offset.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As IList(Of LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount _
                        AndAlso (locationReferences.Count < 6)) Then
                Return False
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 6)
            End If
            expectedLocationsCount = 6
            If ((locationReferences((offset + 0)).Name <> "out_SuccessBody") _
                        OrElse (locationReferences((offset + 0)).Type <> GetType(System.String))) Then
                Return False
            End If
            If ((locationReferences((offset + 1)).Name <> "in_HtmlTable") _
                        OrElse (locationReferences((offset + 1)).Type <> GetType(System.String))) Then
                Return False
            End If
            If ((locationReferences((offset + 2)).Name <> "out_ExceptionBody") _
                        OrElse (locationReferences((offset + 2)).Type <> GetType(System.String))) Then
                Return False
            End If
            If ((locationReferences((offset + 3)).Name <> "in_ReceiverName") _
                        OrElse (locationReferences((offset + 3)).Type <> GetType(System.String))) Then
                Return False
            End If
            If ((locationReferences((offset + 4)).Name <> "in_ProcessName") _
                        OrElse (locationReferences((offset + 4)).Type <> GetType(System.String))) Then
                Return False
            End If
            If ((locationReferences((offset + 5)).Name <> "in_SuccessMessage") _
                        OrElse (locationReferences((offset + 5)).Type <> GetType(System.String))) Then
                Return False
            End If
            ' Hands the same offset to the read-only bottom level, which records 0.
            Return MailBodyGenerator_Expressions_TypedDataContext0_ForReadOnly.Validate(locationReferences, False, offset)
        End Function
    End Class

    ''' <summary>
    ''' Top of the writable chain, used for ids 1, 3 and 5. It adds the HtmlTable variable in slot
    ''' 6, for seven slots in all, and provides the getter, setter and tree for each reference
    ''' expression.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Private Class MailBodyGenerator_Expressions_TypedDataContext2
        Inherits MailBodyGenerator_Expressions_TypedDataContext1

        ''' <summary>
        ''' The copy read by HtmlTable. SetLocationsOffset keeps it equal to the lower levels'
        ''' copies.
        ''' </summary>
        Private locationsOffset As Integer
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' With an expected count of 7, the offset is the number of locations ahead of the seven;
        ''' for 7 locations it is 0, and for 10 it is 3.
        ''' </summary>
        Public Sub New(ByVal locations As IList(Of LocationReference), ByVal activityContext As ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, False)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As IList(Of Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, False)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locationReferences As IList(Of LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Slot 6, after the six inherited argument slots.
        ''' </summary>
        Protected Property HtmlTable() As String
            Get
                Return CType(Me.GetVariableValue((6 + Me.locationsOffset)),String)
            End Get

            Set
                Me.SetVariableValue((6 + Me.locationsOffset), value)
            End Set
        End Property

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As ActivityContext, ByVal compiledRoot As Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As CompiledDataContext()
            Return CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' For this type the offset chain starts here: it sets the offset for slot 6, then forwards
        ''' to the middle and bottom levels.
        ''' </summary>
        Public Overrides Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree for id 1: a lambda with no parameters that reads HtmlTable on this context.
        ''' </summary>
        Friend Function __Expr1GetTree() As Expression
            ' The getter is found by its compiled name get_HtmlTable with NonPublic, because the
            ' property is Protected. If the property were renamed, GetMethod would return Nothing
            ' and building the tree would fail.
            Dim tree As Expression(Of Func(Of String)) = System.Linq.Expressions.Expression.Lambda(Of Func(Of String))(System.Linq.Expressions.Expression.Property(System.Linq.Expressions.Expression.Constant(Me, GetType(MailBodyGenerator_Expressions_TypedDataContext2)), GetType(MailBodyGenerator_Expressions_TypedDataContext2).GetMethod("get_HtmlTable", (System.Reflection.BindingFlags.NonPublic _
                                Or (System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.FlattenHierarchy)), Nothing, New Type() {}, Nothing)), New ParameterExpression(-1) {})
            ' The base class rewrites the tree before it is returned.
            Return Me.RewriteExpressionTree(tree)
        End Function

        ''' <summary>
        ''' Plain read of the variable. The delegates handed out by InvokeExpression use the
        ''' ValueType wrapper below instead.
        ''' </summary>
        <System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Function __Expr1Get() As String
            Return Me.HtmlTable
        End Function

        ''' <summary>
        ''' Calls the base class's value-type refresh before reading.
        ''' </summary>
        Public Function ValueType___Expr1Get() As String
            Me.GetValueTypeValues()
            Return Me.__Expr1Get()
        End Function

        <System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Sub __Expr1Set(ByVal value As String)
            Me.HtmlTable = value
        End Sub

        ''' <summary>
        ''' Calls the base class's value-type get step, does the write, then calls the set step, in
        ''' that order.
        ''' </summary>
        Public Sub ValueType___Expr1Set(ByVal value As String)
            Me.GetValueTypeValues()
            Me.__Expr1Set(value)
            Me.SetValueTypeValues()
        End Sub

        ''' <summary>
        ''' Tree for id 3. The getter is looked up on the middle level, where out_SuccessBody is
        ''' declared, while the constant stays typed as this class.
        ''' </summary>
        Friend Function __Expr3GetTree() As Expression
            Dim tree As Expression(Of Func(Of String)) = System.Linq.Expressions.Expression.Lambda(Of Func(Of String))(System.Linq.Expressions.Expression.Property(System.Linq.Expressions.Expression.Constant(Me, GetType(MailBodyGenerator_Expressions_TypedDataContext2)), GetType(MailBodyGenerator_Expressions_TypedDataContext1).GetMethod("get_out_SuccessBody", (System.Reflection.BindingFlags.NonPublic _
                                Or (System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.FlattenHierarchy)), Nothing, New Type() {}, Nothing)), New ParameterExpression(-1) {})
            Return Me.RewriteExpressionTree(tree)
        End Function

        <System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Function __Expr3Get() As String
            Return Me.out_SuccessBody
        End Function

        ''' <summary>
        ''' Same refresh-then-read wrapper as id 1, for out_SuccessBody.
        ''' </summary>
        Public Function ValueType___Expr3Get() As String
            Me.GetValueTypeValues()
            Return Me.__Expr3Get()
        End Function

        <System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Sub __Expr3Set(ByVal value As String)
            Me.out_SuccessBody = value
        End Sub

        ''' <summary>
        ''' Same get, write, set order as id 1; this is the path that stores the success body.
        ''' </summary>
        Public Sub ValueType___Expr3Set(ByVal value As String)
            Me.GetValueTypeValues()
            Me.__Expr3Set(value)
            Me.SetValueTypeValues()
        End Sub

        ''' <summary>
        ''' Tree for id 5, which reads out_ExceptionBody through the middle level's getter.
        ''' </summary>
        Friend Function __Expr5GetTree() As Expression
            Dim tree As Expression(Of Func(Of String)) = System.Linq.Expressions.Expression.Lambda(Of Func(Of String))(System.Linq.Expressions.Expression.Property(System.Linq.Expressions.Expression.Constant(Me, GetType(MailBodyGenerator_Expressions_TypedDataContext2)), GetType(MailBodyGenerator_Expressions_TypedDataContext1).GetMethod("get_out_ExceptionBody", (System.Reflection.BindingFlags.NonPublic _
                                Or (System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.FlattenHierarchy)), Nothing, New Type() {}, Nothing)), New ParameterExpression(-1) {})
            Return Me.RewriteExpressionTree(tree)
        End Function

        <System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Function __Expr5Get() As String
            Return Me.out_ExceptionBody
        End Function

        ''' <summary>
        ''' Read wrapper for id 5's location.
        ''' </summary>
        Public Function ValueType___Expr5Get() As String
            Me.GetValueTypeValues()
            Return Me.__Expr5Get()
        End Function

        <System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Sub __Expr5Set(ByVal value As String)
            Me.out_ExceptionBody = value
        End Sub

        ''' <summary>
        ''' Write wrapper for id 5, where the failure body is stored.
        ''' </summary>
        Public Sub ValueType___Expr5Set(ByVal value As String)
            Me.GetValueTypeValues()
            Me.__Expr5Set(value)
            Me.SetValueTypeValues()
        End Sub

        ''' <summary>
        ''' Checks that HtmlTable sits in slot 6 by name and type, then defers to the middle level
        ''' with the same offset for slots 0 to 5. With 9 references the offset is 2, so HtmlTable
        ''' must be at index 8 and out_SuccessBody at index 2. Fewer than 7 references return False.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As IList(Of LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount _
                        AndAlso (locationReferences.Count < 7)) Then
                Return False
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 7)
            End If
            ' Read by this class's constructors, so later construction uses 7 to compute the
            ' offset.
            expectedLocationsCount = 7
            If ((locationReferences((offset + 6)).Name <> "HtmlTable") _
                        OrElse (locationReferences((offset + 6)).Type <> GetType(System.String))) Then
                Return False
            End If
            Return MailBodyGenerator_Expressions_TypedDataContext1.Validate(locationReferences, False, offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only top level, used for ids 0, 2 and 4. It holds the body-building expressions
    ''' themselves along with their trees.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow", "6.0.0.0")> _
    <Browsable(False)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Private Class MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly
        Inherits MailBodyGenerator_Expressions_TypedDataContext1_ForReadOnly

        Private locationsOffset As Integer
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' The only read-only constructor that computes an offset in InvokeExpression, using the
        ''' count of 7 its Validate stored.
        ''' </summary>
        Public Sub New(ByVal locations As IList(Of LocationReference), ByVal activityContext As ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, False)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As IList(Of Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, False)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locationReferences As IList(Of LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Getter-only slot 6. Id 2 reads it, while id 0 reads in_HtmlTable in slot 1.
        ''' </summary>
        Protected ReadOnly Property HtmlTable() As String
            Get
                Return CType(Me.GetVariableValue((6 + Me.locationsOffset)),String)
            End Get
        End Property

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As ActivityContext, ByVal compiledRoot As Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As CompiledDataContext()
            Return CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overrides Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree for id 0, which mirrors the expression text. IsNullOrEmpty on in_HtmlTable selects
        ''' an empty constant; otherwise the tree calls String.Concat of a line break and
        ''' in_HtmlTable. in_HtmlTable's getter is looked up on the middle level, where it is
        ''' declared.
        ''' </summary>
        Friend Function __Expr0GetTree() As Expression
            Dim tree As Expression(Of Func(Of String)) = System.Linq.Expressions.Expression.Lambda(Of Func(Of String))(System.Linq.Expressions.Expression.Condition(System.Linq.Expressions.Expression.Call(Nothing, GetType(String).GetMethod("IsNullOrEmpty", (System.Reflection.BindingFlags.Public _
                                Or (System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static)), Nothing, New Type() {GetType(String)}, Nothing), New Expression(0) {System.Linq.Expressions.Expression.Property(System.Linq.Expressions.Expression.Constant(Me, GetType(MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly)), GetType(MailBodyGenerator_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_in_HtmlTable", (System.Reflection.BindingFlags.NonPublic _
                                Or (System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.FlattenHierarchy)), Nothing, New Type() {}, Nothing))}), System.Linq.Expressions.Expression.Constant("", GetType(String)), System.Linq.Expressions.Expression.Call(Nothing, GetType(String).GetMethod("Concat", (System.Reflection.BindingFlags.Public _
                                Or (System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static)), Nothing, New Type() {GetType(String), GetType(String)}, Nothing), New Expression(1) {System.Linq.Expressions.Expression.Constant("<br>", GetType(String)), System.Linq.Expressions.Expression.Property(System.Linq.Expressions.Expression.Constant(Me, GetType(MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly)), GetType(MailBodyGenerator_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_in_HtmlTable", (System.Reflection.BindingFlags.NonPublic _
                                Or (System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.FlattenHierarchy)), Nothing, New Type() {}, Nothing))})), New ParameterExpression(-1) {})
            Return Me.RewriteExpressionTree(tree)
        End Function

        <System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Function __Expr0Get() As String
            ' The branches are the reverse of the expression text but give the same result.
            ' Nothing or an empty table yields an empty string, and a table such as <table/>
            ' yields <br><table/>.
            If Not String.IsNullOrEmpty(Me.in_HtmlTable) Then
                Return "<br>" + Me.in_HtmlTable
            Else
                Return ""
            End If
        End Function

        ''' <summary>
        ''' Refreshes value-type values, then evaluates. InvokeExpression calls this for id 0.
        ''' </summary>
        Public Function ValueType___Expr0Get() As String
            Me.GetValueTypeValues()
            Return Me.__Expr0Get()
        End Function

        ''' <summary>
        ''' Tree for id 2: a single String.Concat call over a nine-element array, since New
        ''' Expression(8) has upper bound 8. The array alternates fixed text with the four variable
        ''' getters. HtmlTable's getter is found on this class because slot 6 is declared here.
        ''' </summary>
        Friend Function __Expr2GetTree() As Expression
            Dim tree As Expression(Of Func(Of String)) = System.Linq.Expressions.Expression.Lambda(Of Func(Of String))(System.Linq.Expressions.Expression.Call(Nothing, GetType(String).GetMethod("Concat", (System.Reflection.BindingFlags.Public _
                                Or (System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static)), Nothing, New Type() {GetType(String())}, Nothing), New Expression(0) {System.Linq.Expressions.Expression.NewArrayInit(GetType(String), New Expression(8) {System.Linq.Expressions.Expression.Constant("Vedrørende ", GetType(String)), System.Linq.Expressions.Expression.Property(System.Linq.Expressions.Expression.Constant(Me, GetType(MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly)), GetType(MailBodyGenerator_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_in_ProcessName", (System.Reflection.BindingFlags.NonPublic _
                                Or (System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.FlattenHierarchy)), Nothing, New Type() {}, Nothing)), System.Linq.Expressions.Expression.Constant("<br><br>Kære ", GetType(String)), System.Linq.Expressions.Expression.Property(System.Linq.Expressions.Expression.Constant(Me, GetType(MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly)), GetType(MailBodyGenerator_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_in_ReceiverName", (System.Reflection.BindingFlags.NonPublic _
                                Or (System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.FlattenHierarchy)), Nothing, New Type() {}, Nothing)), System.Linq.Expressions.Expression.Constant("<br><br>", GetType(String)), System.Linq.Expressions.Expression.Property(System.Linq.Expressions.Expression.Constant(Me, GetType(MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly)), GetType(MailBodyGenerator_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_in_SuccessMessage", (System.Reflection.BindingFlags.NonPublic _
                                Or (System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.FlattenHierarchy)), Nothing, New Type() {}, Nothing)), System.Linq.Expressions.Expression.Constant("<br>", GetType(String)), System.Linq.Expressions.Expression.Property(System.Linq.Expressions.Expression.Constant(Me, GetType(MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly)), GetType(MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly).GetMethod("get_HtmlTable", (System.Reflection.BindingFlags.NonPublic _
                                Or (System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.FlattenHierarchy)), Nothing, New Type() {}, Nothing)), System.Linq.Expressions.Expression.Constant("<br>Venlig hilsen<br>TALDAVIO<br><br><font size='2' color='black'><strong>*Denne e-" _
                                        + ("mail er autogenereret og kan ikke besvares. Oplever du fejl, eller har du sp" _
                                        + "ørgsmål til produktet, kan TALDAVIO support & DevOps team kontaktes på mail: Suppo" _
                                        + "rt@taldavio.example</strong></font>"), GetType(String))})}), New ParameterExpression(-1) {})
            Return Me.RewriteExpressionTree(tree)
        End Function

        <System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Function __Expr2Get() As String
            ' VB's + on Strings joins through String.Concat, so a Nothing argument adds nothing.
            ' If in_ReceiverName is Nothing, for example, the salutation is followed directly by
            ' the two breaks. The footer is fixed text.
            Return "Vedrørende " + in_ProcessName + "<br><br>Kære " + in_ReceiverName + "<br><br>" +
                   in_SuccessMessage + "<br>" + HtmlTable + "<br>Venlig hilsen<br>TALDAVIO<br><br>" +
                   "<font size='2' color='black'><strong>" +
                   "*Denne e-mail er autogenereret og kan ikke besvares. " +
                   "Oplever du fejl, eller har du spørgsmål til produktet, " +
                   "kan TALDAVIO support & DevOps team kontaktes på mail: Support" +
                   "@taldavio.example" +
                   "</strong></font>"
        End Function

        ''' <summary>
        ''' Refresh-then-evaluate wrapper that InvokeExpression calls for id 2.
        ''' </summary>
        Public Function ValueType___Expr2Get() As String
            Me.GetValueTypeValues()
            Return Me.__Expr2Get()
        End Function

        ''' <summary>
        ''' Tree for id 4: String.Concat over five elements. They are a fixed prefix, the process
        ''' name, fixed text, the receiver name, and one constant that holds the rest of the
        ''' message.
        ''' </summary>
        Friend Function __Expr4GetTree() As Expression
            Dim tree As Expression(Of Func(Of String)) = System.Linq.Expressions.Expression.Lambda(Of Func(Of String))(System.Linq.Expressions.Expression.Call(Nothing, GetType(String).GetMethod("Concat", (System.Reflection.BindingFlags.Public _
                                Or (System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static)), Nothing, New Type() {GetType(String())}, Nothing), New Expression(0) {System.Linq.Expressions.Expression.NewArrayInit(GetType(String), New Expression(4) {System.Linq.Expressions.Expression.Constant("Vedrørende ", GetType(String)), System.Linq.Expressions.Expression.Property(System.Linq.Expressions.Expression.Constant(Me, GetType(MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly)), GetType(MailBodyGenerator_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_in_ProcessName", (System.Reflection.BindingFlags.NonPublic _
                                Or (System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.FlattenHierarchy)), Nothing, New Type() {}, Nothing)), System.Linq.Expressions.Expression.Constant("<br><br>Kære ", GetType(String)), System.Linq.Expressions.Expression.Property(System.Linq.Expressions.Expression.Constant(Me, GetType(MailBodyGenerator_Expressions_TypedDataContext2_ForReadOnly)), GetType(MailBodyGenerator_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_in_ReceiverName", (System.Reflection.BindingFlags.NonPublic _
                                Or (System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.FlattenHierarchy)), Nothing, New Type() {}, Nothing)), System.Linq.Expressions.Expression.Constant(("<br><br>Processen er fejlet med en ukendt fejl.<br><br>TALDAVIO's su" _
                                        + ("pportteam er underrettet, og kigger på fejlen hurtigst muligt.<br><br>Venlig" _
                                        + " hilsen<br>TALDAVIO<br><br><font size='2' color='black'><strong>*Denne e-mail er au" _
                                        + "togenereret og kan ikke besvares. Oplever du fejl, eller har du spø" _
                                        + "rgsmål til produktet, kan TALDAVIO support & DevOps team kontaktes på mail: S" _
                                        + "upport@taldavio.example</strong></font>")), GetType(String))})}), New ParameterExpression(-1) {})
            Return Me.RewriteExpressionTree(tree)
        End Function

        <System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Function __Expr4Get() As String
            ' The tree above builds the same string. Changing the text here without changing the
            ' tree would make direct evaluation and tree evaluation give different bodies.
            Return "Vedrørende " + in_ProcessName + "<br><br>Kære " + in_ReceiverName +
                   "<br><br>" +
                   "Processen er fejlet med en ukendt fejl." +
                   "<br><br>" +
                   "TALDAVIO's supportteam er underrettet, og kigger på fejlen hurtigst muligt." +
                   "<br><br>" +
                   "Venlig hilsen" +
                   "<br>TALDAVIO<br><br>" +
                   "<font size='2' color='black'><strong>" +
                   "*Denne e-mail er autogenereret og kan ikke besvares. " +
                   "Oplever du fejl, eller har du spørgsmål til produktet, " +
                   "kan TALDAVIO support & DevOps team kontaktes på mail: Support" +
                   "@taldavio.example" +
                   "</strong></font>"
        End Function

        ''' <summary>
        ''' Refresh-then-evaluate wrapper that InvokeExpression calls for id 4.
        ''' </summary>
        Public Function ValueType___Expr4Get() As String
            Me.GetValueTypeValues()
            Return Me.__Expr4Get()
        End Function

        ''' <summary>
        ''' Same seven-slot layout check as the writable top level. CanExecuteExpression calls it
        ''' for ids 0, 2 and 4, and it sets the count of 7 that this class's constructors read.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As IList(Of LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount _
                        AndAlso (locationReferences.Count < 7)) Then
                Return False
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 7)
            End If
            expectedLocationsCount = 7
            If ((locationReferences((offset + 6)).Name <> "HtmlTable") _
                        OrElse (locationReferences((offset + 6)).Type <> GetType(System.String))) Then
                Return False
            End If
            ' Passes the resolved offset down so that slots 0 to 5 are checked against the same
            ' anchor as slot 6.
            Return MailBodyGenerator_Expressions_TypedDataContext1_ForReadOnly.Validate(locationReferences, False, offset)
        End Function
    End Class

    #End Region

End Class
