Partial Public Class DatabaseVersion
    Dim iNewestVersion As Integer = 341

    Public Function CheckDBVersion(ByVal parent As Form) As Boolean
        Dim bResult As Boolean = True
        ' Val gives 0 for text without a leading number, making every update pending.
        Dim iDBVersion As Integer = Val(GetOption("db_ver"))

        If iDBVersion < iNewestVersion Then
            Dim vCommands As Collection = GetRequiredUpdates(iDBVersion)
            Dim frm As frmDBUpdate = New frmDBUpdate()
            frm.colCommands = vCommands
            ' Any result other than OK counts as not current.
            If (frm.ShowDialog(parent) = DialogResult.OK) Then
                bResult = True
            Else
                bResult = False
            End If
        End If

        Return bResult
    End Function
    Public Function RequiredUpdateCount() As Integer
        ' Stays empty when current, so the count is 0.
        Dim vCommands As New Collection
        Dim iDBVersion As Integer = Val(GetOption("db_ver"))

        If iDBVersion < iNewestVersion Then
            vCommands = GetRequiredUpdates(iDBVersion)
        End If

        Return vCommands.Count
    End Function

    Private Function GetRequiredUpdates(ByVal CurrentVersion As Integer) As Collection
        Dim vResult As New Collection
        Dim vAllUpdates As Collection = GetAllUpdates()
        Dim vCurrentDC As DataCommand

        For Each dc As DataCommand In vAllUpdates
            vCurrentDC = dc
            ' Range is above the stored version up to and including the newest, so a database at
            ' 339 gets updates 340 and 341; later-numbered updates are skipped.
            If (vCurrentDC.Version > CurrentVersion) And (vCurrentDC.Version <= iNewestVersion) Then
                vResult.Add(vCurrentDC)
            End If
        Next

        Return vResult
    End Function

    ''' <summary>
    ''' Every versioned update command this class holds, oldest first; GetRequiredUpdates picks
    ''' the ones above the stored db_ver. The AutoTorrens tables and the States entry/code
    ''' statements carry no version, so they are not listed here (a new database has them from
    ''' DocuPro.sql).
    ''' </summary>
    Private Function GetAllUpdates() As Collection
        Dim vResult As New Collection

        For Each dc As DataCommand In GetTitlesUpdates()
            vResult.Add(dc)
        Next

        Return vResult
    End Function

End Class
