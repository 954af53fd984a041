' Stand-in for Infragistics Windows Forms (Infragistics.Win): the value-list item, appearance and
' enums that the start page's receipt login sets, written from the calls in DocuPro.

Namespace Infragistics.Win

    ''' <summary>How a combo editor takes input: DropDown lets the user type as well as pick.</summary>
    Public Enum DropDownStyle
        [Default] = 0
        DropDown = 1
    End Enum

    ''' <summary>Outer border drawn around a label: none by default, or dotted.</summary>
    Public Enum UIElementBorderStyle
        [Default] = 0
        Dotted = 1
    End Enum

    ''' <summary>Colours a control is drawn with; the receipt login's frame sets BorderColor.</summary>
    Public Class Appearance
        Public Property BorderColor As Color = Color.Empty
    End Class

    ''' <summary>
    ''' One entry of an UltraComboEditor: the text shown (DisplayText), the value it stands for
    ''' (DataValue) and a free Tag (the cash drawer's workstation).
    ''' </summary>
    Public Class ValueListItem
        Public Property DisplayText As String = ""
        Public Property DataValue As Object
        Public Property Tag As Object

        Public Overrides Function ToString() As String
            If Not String.IsNullOrEmpty(DisplayText) Then Return DisplayText
            If DataValue Is Nothing Then Return ""
            Return DataValue.ToString()
        End Function
    End Class

End Namespace
