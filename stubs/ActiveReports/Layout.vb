' Stand-in for DataDynamics ActiveReports: the report's script (kept with the layout, not run) and
' its layout saved to and loaded from XML, written from the calls in DocuPro
' (ReportDesigner.ReportDefinition).
Imports System.ComponentModel
Imports System.Xml

Namespace DataDynamics.ActiveReports

    Partial Public Class ActiveReport

        Public Property Script As String = ""
        Public Property ScriptLanguage As String = "VB.NET"

        ''' <summary>Makes an object visible to the script; scripts are not run here.</summary>
        Public Sub AddNamedItem(ByVal name As String, ByVal item As Object)
        End Sub

        ''' <summary>Drops the named items of the script; scripts are not run here.</summary>
        Public Sub ResetScripts()
        End Sub

        ' ---- layout ----
        Private Shared ReadOnly _skip As String() = {"Site", "Container", "Report", "ImageData", "Image", "Controls", "Type", "Font", "Size"}

        Private Shared Function SimpleProperties(ByVal o As Object) As IEnumerable(Of PropertyDescriptor)
            Return TypeDescriptor.GetProperties(o).Cast(Of PropertyDescriptor)().
                Where(Function(p) Not p.IsReadOnly AndAlso Not _skip.Contains(p.Name) AndAlso p.Converter IsNot Nothing AndAlso
                          p.Converter.CanConvertTo(GetType(String)) AndAlso p.Converter.CanConvertFrom(GetType(String)))
        End Function

        Private Shared Sub WriteProperties(ByVal w As XmlWriter, ByVal o As Object)
            For Each p In SimpleProperties(o)
                Dim v = p.GetValue(o)
                If v IsNot Nothing Then w.WriteAttributeString(p.Name, p.Converter.ConvertToInvariantString(v))
            Next
        End Sub

        Private Shared Sub ReadProperties(ByVal r As XmlReader, ByVal o As Object)
            Dim props = SimpleProperties(o).ToDictionary(Function(p) p.Name)
            Dim values As New List(Of KeyValuePair(Of String, String))
            If r.MoveToFirstAttribute() Then
                Do
                    values.Add(New KeyValuePair(Of String, String)(r.Name, r.Value))
                Loop While r.MoveToNextAttribute()
                r.MoveToElement()
            End If
            ' Left and Top first: moving a line moves its end points, which come after.
            For Each kv In values.OrderBy(Function(x) If(x.Key = "Left" OrElse x.Key = "Top", 0, 1))
                Dim p As PropertyDescriptor = Nothing
                If props.TryGetValue(kv.Key, p) Then p.SetValue(o, p.Converter.ConvertFromInvariantString(kv.Value))
            Next
        End Sub

        ''' <summary>Writes the page settings, script, styles, sections and controls as XML.</summary>
        Public Sub SaveLayout(ByVal writer As XmlWriter)
            writer.WriteStartElement("ActiveReportLayout")
            writer.WriteAttributeString("PrintWidth", PrintWidth.ToString(Globalization.CultureInfo.InvariantCulture))
            writer.WriteAttributeString("ScriptLanguage", ScriptLanguage)
            writer.WriteAttributeString("Script", Script)
            writer.WriteStartElement("PageSettings")
            WriteProperties(writer, PageSettings)
            writer.WriteEndElement()
            writer.WriteStartElement("Margins")
            WriteProperties(writer, PageSettings.Margins)
            writer.WriteEndElement()
            For Each rule In StyleSheet
                writer.WriteStartElement("Style")
                WriteProperties(writer, rule)
                writer.WriteEndElement()
            Next
            For Each s In Sections
                writer.WriteStartElement("Section")
                writer.WriteAttributeString("Type", s.Type.ToString())
                WriteProperties(writer, s)
                For Each c In s.Controls
                    writer.WriteStartElement("Control")
                    writer.WriteAttributeString("Type", c.GetType().Name)
                    WriteProperties(writer, c)
                    writer.WriteEndElement()
                Next
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
        End Sub

        ''' <summary>Replaces this report's layout with one written by SaveLayout.</summary>
        Public Sub LoadLayout(ByVal reader As XmlReader)
            Sections.Clear()
            StyleSheet.Clear()
            Dim current As Section = Nothing
            While reader.Read()
                If reader.NodeType <> XmlNodeType.Element Then Continue While
                Select Case reader.Name
                    Case "ActiveReportLayout"
                        Single.TryParse(reader.GetAttribute("PrintWidth"), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, PrintWidth)
                        ScriptLanguage = If(reader.GetAttribute("ScriptLanguage"), ScriptLanguage)
                        Script = If(reader.GetAttribute("Script"), "")
                    Case "PageSettings" : ReadProperties(reader, PageSettings)
                    Case "Margins" : ReadProperties(reader, PageSettings.Margins)
                    Case "Style"
                        Dim rule As New Global.DDCssLib.StyleSheetRule("", "")
                        ReadProperties(reader, rule)
                        StyleSheet.Add(rule)
                    Case "Section"
                        current = Sections.Add(DirectCast([Enum].Parse(GetType(SectionType), reader.GetAttribute("Type")), SectionType), "")
                        ReadProperties(reader, current)
                    Case "Control"
                        Dim t = GetType(ActiveReport).Assembly.GetType("DataDynamics.ActiveReports." & reader.GetAttribute("Type"))
                        If t Is Nothing OrElse current Is Nothing Then Continue While
                        Dim c = DirectCast(Activator.CreateInstance(t), ARControl)
                        ReadProperties(reader, c)
                        current.Controls.Add(c)
                End Select
            End While
        End Sub

    End Class

End Namespace
