Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization

''' <summary>
''' Action type parameter (for example password edit) 
''' </summary>
Public Enum ActionParameterType
    ''' <summary>
    ''' Chooses how a parameter is edited; the browse values pick a folder or file path.
    ''' </summary>
    NormalActionParameter
    PasswordActionParameter
    MultiLineActionParameter
    BrowseForFolderActionParameter
    BrowseForFileActionParameter
End Enum

''' <summary>
''' Interface for custom action class to be invoked by schedular
''' </summary>
Public Interface IActionable

    ''' <summary>
    ''' The only function should be implement for the custom action class
    ''' </summary>
    ''' <param name="s">Schedule which have this action</param>
    Sub ActionRun(ByVal s As Schedule)

    ''' <summary>
    ''' The shortname of the action for display reason
    ''' </summary>
    ReadOnly Property ActionText() As String

    ''' <summary>
    ''' Optional array of parameter
    ''' </summary>
    ReadOnly Property ActionParameters() As ActionParameter()

    ''' <summary>
    ''' Mark if will be allow to be used as Main Action
    ''' </summary>
    ReadOnly Property AllowedToBeUsedAsAction() As Boolean

    ''' <summary>
    ''' Makr if will be allow to be used as Post Action
    ''' </summary>
    ReadOnly Property AllowedToBeUsedAsPostAction() As Boolean

    ''' <summary>
    ''' Has the same signature as ActionRun, so an action's run method can be held and called
    ''' through this delegate type, receiving the schedule that owns the action.
    ''' </summary>
    Delegate Sub Invoke(ByVal s As Schedule)
End Interface
