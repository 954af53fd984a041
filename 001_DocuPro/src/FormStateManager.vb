' The title window's switches for groups of controls: a component the designer hands each control
' that follows it (SetFormStateOptions); SetState then enables those controls in every state but
' Disabled and disables them in Disabled. TitleForm keeps two: one for the lock, one for the fields
' a saved title keeps. Written from the calls in TitleForm and its designer.
Imports System.ComponentModel

''' <summary>The states a FormStateManager puts its controls in.</summary>
Public Enum FormControlStates
    Normal = 0
    Disabled = 1
    Editing = 2
    AcquiringVIN = 3
    Verifying = 4
End Enum

Public Class FormStateManager
    Inherits Component

    Private ReadOnly _controls As New List(Of Control)

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        If container IsNot Nothing Then container.Add(Me)
    End Sub

    ''' <summary>True puts the control under this manager, False takes it out.</summary>
    Public Sub SetFormStateOptions(ByVal control As Control, ByVal managed As Boolean)
        If control Is Nothing Then Return
        If managed Then
            If Not _controls.Contains(control) Then _controls.Add(control)
        Else
            _controls.Remove(control)
        End If
    End Sub

    Public Sub SetState(ByVal state As FormControlStates)
        Dim enable As Boolean = state <> FormControlStates.Disabled
        For Each c As Control In _controls
            c.Enabled = enable
        Next
    End Sub

End Class
