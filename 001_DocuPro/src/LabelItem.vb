' One item of a label layout (LabelDefinition.PrimaryItems/SecondaryItems): a text or field text, a
' rectangle or a picture, placed in inches from the label's top left corner. It is saved with the
' layout by XmlSerializer, so every setting is a public read/write property; the colour is saved as
' its HTML name (FontColorHtml), because Color itself does not serialize.

Imports System.ComponentModel
Imports System.Xml.Serialization

<Serializable()>
Public Class LabelItem

    Public Enum LabelItemType
        Text
        Field
        Rectangle
        Picture
    End Enum

    Public Property ItemType As LabelItemType = LabelItemType.Text
    ''' <summary>The template: plain text with field tokens ("[DocNumber]"), calc(...) and num{...}; ">[Name]" is a value asked for when a stamp is placed.</summary>
    Public Property Text As String = ""
    ''' <summary>The text with the fields filled in, set while printing or rendering a document's label.</summary>
    <XmlIgnore(), Browsable(False)>
    Public Property Value As String = ""
    Public Property Left As Double
    Public Property Top As Double
    Public Property Width As Double = 1
    Public Property Height As Double = 0.25
    Public Property FontFace As String = "Arial"
    Public Property FontSize As Single = 10
    Public Property FontBold As Boolean
    Public Property FontItalic As Boolean
    <XmlIgnore()>
    Public Property FontColor As Color = Color.Black
    Public Property Alignment As StringAlignment = StringAlignment.Near
    ''' <summary>For a picture: the image file, relative to the layout file's folder.</summary>
    Public Property ImageFile As String = ""

    <Browsable(False)>
    Public Property FontColorHtml As String
        Get
            Return ColorTranslator.ToHtml(FontColor)
        End Get
        Set(ByVal value As String)
            FontColor = If(String.IsNullOrEmpty(value), Color.Black, ColorTranslator.FromHtml(value))
        End Set
    End Property

    ''' <summary>
    ''' The text as a preview shows it: the ">" that marks a value asked for when the stamp is
    ''' placed is dropped, so ">[Book]" shows as "[Book]".
    ''' </summary>
    Public Function GetPreviewText() As String
        Return (Text & "").Replace(">[", "[")
    End Function

    Public Overrides Function ToString() As String
        If ItemType = LabelItemType.Picture Then Return "Picture: " & ImageFile
        If ItemType = LabelItemType.Rectangle Then Return "Rectangle"
        Return Text
    End Function
End Class
