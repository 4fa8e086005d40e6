' Stand-in for the workflow runtime's System.Activities library: the workflow, its named locations
' and the environment in which they are resolved, as MailBodyGenerator_Expressions calls them.
Namespace System.Activities

    ''' <summary>The workflow being run.</summary>
    Public Class Activity
    End Class

    ''' <summary>A named, typed argument or variable of the workflow.</summary>
    Public Class LocationReference
        Public Sub New(name As String, type As Type)
            Me.Name = name
            Me.Type = type
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Type As Type
    End Class

    ''' <summary>A value cell.</summary>
    Public Class Location
        Private cell As Object

        Public Property Value As Object
            Get
                Return ValueCore
            End Get
            Set(value As Object)
                ValueCore = value
            End Set
        End Property

        Protected Overridable Property ValueCore As Object
            Get
                Return cell
            End Get
            Set(value As Object)
                cell = value
            End Set
        End Property
    End Class

    ''' <summary>A typed location that reads and writes through the getter and setter it was given.</summary>
    Public Class Location(Of T)
        Inherits Location

        Private ReadOnly getter As Func(Of T)
        Private ReadOnly setter As Action(Of T)

        Friend Sub New(getter As Func(Of T), setter As Action(Of T))
            Me.getter = getter
            Me.setter = setter
        End Sub

        Public Shadows Property Value As T
            Get
                Return getter()
            End Get
            Set(value As T)
                setter(value)
            End Set
        End Property

        Protected Overrides Property ValueCore As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = CType(value, T)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The running workflow's environment: the location of each reference in scope, and the cache
    ''' of compiled data contexts kept for it.
    ''' </summary>
    Public Class ActivityContext
        Private ReadOnly references As IList(Of LocationReference)
        Private ReadOnly locations As IList(Of Location)
        Friend CompiledDataContexts As CompiledDataContext()

        Public Sub New(references As IList(Of LocationReference), locations As IList(Of Location))
            Me.references = references
            Me.locations = locations
        End Sub

        Friend Function GetLocation(reference As LocationReference) As Location
            Return locations(references.IndexOf(reference))
        End Function
    End Class

End Namespace
