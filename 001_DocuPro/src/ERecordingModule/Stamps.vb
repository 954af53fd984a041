' ERecordingModule stamps: the labels placed on a page during review, kept per queue as layers and
' stored with the page as XML (the TIFF's annotation data, see DocumentBinding and
' eRecPackageReview.AcceptPackage).

Imports System.Xml.Serialization

Namespace Global.ERecordingModule

    Public Enum StampRenderStyle
        ''' <summary>A stamp placed in the current queue.</summary>
        Current
        ''' <summary>A stamp placed by an earlier queue.</summary>
        Previous
    End Enum

    Public Interface IStamp
        Property Left As Double
        Property Top As Double
        Property Width As Double
        Property Height As Double
        Property Rotation As Double
    End Interface

    ''' <summary>A field of a stamp label: Tag in the label text is replaced by Value.</summary>
    Public Class TextStampTag
        <XmlAttribute()> Public Property Tag As String = ""
        <XmlAttribute()> Public Property Value As String = ""
        <XmlIgnore()> Public Property Caption As String = ""
    End Class

    ''' <summary>A label file placed on a page, in page pixels.</summary>
    Public Class LabelStamp
        Implements IStamp

        Public Property LabelFilename As String = ""
        Public Property Left As Double Implements IStamp.Left
        Public Property Top As Double Implements IStamp.Top
        Public Property Width As Double Implements IStamp.Width
        Public Property Height As Double Implements IStamp.Height
        Public Property Rotation As Double Implements IStamp.Rotation
        Public Property Fields As New List(Of TextStampTag)
    End Class

    ''' <summary>The stamps one queue placed on a page.</summary>
    Public Class StampLayer
        Public Property QueueID As Integer
        Public Property Stamps As New List(Of LabelStamp)
    End Class

    ''' <summary>All stamp layers of one page.</summary>
    <XmlRoot("StampSet")>
    Public Class StampSet
        Public Property Layers As New List(Of StampLayer)

        Private Shared ReadOnly _serializer As New XmlSerializer(GetType(StampSet))

        Public Function ToXML() As String
            Dim ns As New XmlSerializerNamespaces
            ns.Add("", "")
            Using sw As New IO.StringWriter
                _serializer.Serialize(sw, Me, ns)
                Return sw.ToString
            End Using
        End Function

        ''' <summary>Replaces the layers with those of the XML; empty or unreadable XML leaves none.</summary>
        Public Sub FromXML(ByVal xml As String)
            Layers = New List(Of StampLayer)
            If String.IsNullOrWhiteSpace(xml) Then Return
            Try
                Using sr As New IO.StringReader(xml)
                    Dim loaded = DirectCast(_serializer.Deserialize(sr), StampSet)
                    If loaded IsNot Nothing AndAlso loaded.Layers IsNot Nothing Then Layers = loaded.Layers
                End Using
            Catch ex As InvalidOperationException
                Trace.WriteLine("StampSet.FromXML: " & ex.Message)
            End Try
        End Sub
    End Class

End Namespace
