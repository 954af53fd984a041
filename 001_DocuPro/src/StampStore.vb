' StampStore: the stamp labels the image editor offers in its Stamps menu: the label files in the
' Labels folder under the resource path (as GetLabelList reads it) whose type is StampLabel, sorted by
' display name. GetLabelList leaves these out of the document labels.

Public Class StampStore

    ''' <summary>
    ''' The stamp labels the user can place. Every user is offered the same stamp labels; a file that
    ''' fails to open is skipped.
    ''' </summary>
    Public Function GetUserLabels(ByVal userID As Integer) As List(Of LabelDefinition)
        Dim labels As New List(Of LabelDefinition)
        Dim folder As String = GetOption(DocuProResourcePath) & "\Labels"
        If Not IO.Directory.Exists(folder) Then Return labels
        For Each file As String In IO.Directory.GetFiles(folder, "*.xml")
            Try
                Dim def As New LabelDefinition
                If def.Open(file) AndAlso def.LabelType = LabelTypeEnum.StampLabel Then labels.Add(def)
            Catch ex As Exception
                Trace.WriteLine("StampStore: " & file & ": " & ex.Message)
            End Try
        Next
        labels.Sort(Function(a, b) String.Compare(a.DisplayName, b.DisplayName, StringComparison.CurrentCultureIgnoreCase))
        Return labels
    End Function

End Class
