' A placeholder action that does nothing when run. It is offered only as a post-action, never as a
' main action, and its display text is "None".
Imports EventScheduler

Namespace EventSchedulerActions

Public Class EmptyAction
    Implements IActionable

    Public Sub ActionRun(ByVal s As Schedule) Implements IActionable.ActionRun

    End Sub

    Public ReadOnly Property ActionText() As String Implements IActionable.ActionText
        Get
            Return "None"
        End Get
    End Property

    Public ReadOnly Property ActionParameters() As ActionParameter() Implements IActionable.ActionParameters
        Get
            ' Unlike the other actions, no parameter array is returned, so callers that read this
            ' property must handle Nothing.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property AllowedToBeUsedAsAction() As Boolean Implements IActionable.AllowedToBeUsedAsAction
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property AllowedToBeUsedAsPostAction() As Boolean Implements IActionable.AllowedToBeUsedAsPostAction
        Get
            Return True
        End Get
    End Property
End Class
End Namespace
