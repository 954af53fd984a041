' ControlStateSerialization: keeps the state of a form's chosen controls in one string (stored by
' the callers as a per-user option): AddControl registers a control, GetState writes the state of
' every registered control as XML, SetState puts a saved state back. A check box or radio button
' keeps Checked, a list or combo box its selected item's text (or its text when it can be typed
' in), any other control its Text. Controls are matched by Name; unknown names are skipped.

Imports System.Xml.Linq

Public Class ControlStateSerialization

    Private ReadOnly _controls As New List(Of Control)

    Public Sub AddControl(ByVal ctl As Control)
        If ctl IsNot Nothing AndAlso Not _controls.Contains(ctl) Then _controls.Add(ctl)
    End Sub

    Public Function GetState() As String
        Dim root As New XElement("ControlState")
        For Each ctl As Control In _controls
            root.Add(New XElement("Control", New XAttribute("Name", ctl.Name), New XAttribute("Value", ReadValue(ctl))))
        Next
        Return root.ToString(SaveOptions.DisableFormatting)
    End Function

    Public Sub SetState(ByVal state As String)
        If String.IsNullOrWhiteSpace(state) Then Return
        Dim root As XElement
        Try
            root = XElement.Parse(state)
        Catch ex As System.Xml.XmlException
            Return
        End Try
        For Each e As XElement In root.Elements("Control")
            Dim name As String = CStr(e.Attribute("Name"))
            Dim ctl As Control = _controls.Find(Function(c) c.Name = name)
            If ctl IsNot Nothing Then WriteValue(ctl, CStr(e.Attribute("Value")) & "")
        Next
    End Sub

    Private Shared Function ReadValue(ByVal ctl As Control) As String
        If TypeOf ctl Is CheckBox Then Return If(DirectCast(ctl, CheckBox).Checked, "1", "0")
        If TypeOf ctl Is RadioButton Then Return If(DirectCast(ctl, RadioButton).Checked, "1", "0")
        If TypeOf ctl Is ListControl Then Return ctl.Text
        Return If(ctl.Text, "")
    End Function

    Private Shared Sub WriteValue(ByVal ctl As Control, ByVal value As String)
        If TypeOf ctl Is CheckBox Then
            DirectCast(ctl, CheckBox).Checked = (value = "1")
        ElseIf TypeOf ctl Is RadioButton Then
            ' Only the checked radio button is set, so its group follows.
            If value = "1" Then DirectCast(ctl, RadioButton).Checked = True
        ElseIf TypeOf ctl Is ComboBox Then
            Dim cbo As ComboBox = DirectCast(ctl, ComboBox)
            Dim index As Integer = cbo.FindStringExact(value)
            If index >= 0 Then
                cbo.SelectedIndex = index
            ElseIf cbo.DropDownStyle <> ComboBoxStyle.DropDownList Then
                cbo.Text = value
            End If
        ElseIf TypeOf ctl Is ListBox Then
            Dim lst As ListBox = DirectCast(ctl, ListBox)
            Dim index As Integer = lst.FindStringExact(value)
            If index >= 0 Then lst.SelectedIndex = index
        Else
            ctl.Text = value
        End If
    End Sub
End Class
