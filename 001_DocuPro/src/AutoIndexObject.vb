''' <summary>
''' Holds a control, its parent, a field name and prompts for one auto-index field.
''' </summary>
Public Class AutoIndexObject
    ''' <summary>
    ''' Class that represents the dynamically loaded AutoIndexKey object
    ''' </summary>

    Public Property AutoIndexFieldEntry As AutoIndexFieldEntry
    Public Property ControlName As String
    Public Property ParentControl As String
    Public Property IsContainer As Boolean?
    Public Property FieldName As String
    ''' <summary>
    ''' Each instance starts with its own AutoIndexPrompt instead of Nothing.
    ''' </summary>
    Public Property Prompts As New AutoIndexPrompt


End Class
