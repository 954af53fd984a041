' frmInstrumentExceptionsList: edits the instruments exempt from the duplicate record date/time
' warning (options window, Indexing page). It starts from the stored exceptions; OK raises
' ListUpdated with the edited list (the options window stores it when it saves) and closes.

Imports DocuPro.Utilities.Contracts

''' <summary>
''' The dialog builds its controls in code rather than in a designer file. The edited list leaves
''' the dialog only through ListUpdated; Cancel raises nothing.
''' </summary>
Public Class frmInstrumentExceptionsList
    Inherits Form

    ''' <summary>Raised by OK with the whole edited list.</summary>
    Public Event ListUpdated As EventHandler(Of TypeEventArgs(Of List(Of InstrumentExceptionDef)))

    ''' <summary>
    ''' Both lists hold InstrumentExceptionDef objects, and MoveSelected moves each object between
    ''' the lists rather than copying it. Sorted lists order the items by their display text.
    ''' </summary>
    Private ReadOnly lstAvailable As New ListBox
    Private ReadOnly lstExceptions As New ListBox
    Private ReadOnly btnAdd As New Button
    Private ReadOnly btnRemove As New Button
    Private ReadOnly btnOK As New Button
    Private ReadOnly btnCancel As New Button

    Public Sub New()
        Text = "Instrument Exceptions"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(520, 330)

        Dim lblAvailable As New Label With {.Text = "Instruments:", .AutoSize = True, .Location = New Point(12, 10)}
        Dim lblExceptions As New Label With {.Text = "Not warned on duplicate record times:", .AutoSize = True, .Location = New Point(290, 10)}
        lstAvailable.Location = New Point(12, 28)
        lstAvailable.Size = New Size(218, 250)
        ' Multi-extended selection lets Shift and Ctrl pick several instruments so one move
        ' carries them all.
        lstAvailable.SelectionMode = SelectionMode.MultiExtended
        lstAvailable.Sorted = True
        lstExceptions.Location = New Point(290, 28)
        lstExceptions.Size = New Size(218, 250)
        lstExceptions.SelectionMode = SelectionMode.MultiExtended
        lstExceptions.Sorted = True
        btnAdd.Text = ">"
        btnAdd.Location = New Point(240, 110)
        btnAdd.Size = New Size(40, 24)
        btnRemove.Text = "<"
        btnRemove.Location = New Point(240, 145)
        btnRemove.Size = New Size(40, 24)
        btnOK.Text = "OK"
        btnOK.Location = New Point(352, 292)
        btnOK.Size = New Size(75, 24)
        btnCancel.Text = "Cancel"
        btnCancel.Location = New Point(433, 292)
        btnCancel.Size = New Size(75, 24)
        ' Cancel closes the dialog through its DialogResult, so btnOK_Click never runs and no
        ' event is raised.
        btnCancel.DialogResult = DialogResult.Cancel
        ' Enter triggers OK's Click handler. OK has no DialogResult of its own, so the handler can
        ' raise the event before closing.
        AcceptButton = btnOK
        CancelButton = btnCancel
        Controls.AddRange(New Control() {lblAvailable, lblExceptions, lstAvailable, lstExceptions, btnAdd, btnRemove, btnOK, btnCancel})

        ' The buttons and the double-clicks share MoveSelected, and the order of the arguments
        ' sets the direction of the move.
        AddHandler btnAdd.Click, Sub() MoveSelected(lstAvailable, lstExceptions)
        AddHandler btnRemove.Click, Sub() MoveSelected(lstExceptions, lstAvailable)
        AddHandler lstAvailable.DoubleClick, Sub() MoveSelected(lstAvailable, lstExceptions)
        AddHandler lstExceptions.DoubleClick, Sub() MoveSelected(lstExceptions, lstAvailable)
        AddHandler btnOK.Click, AddressOf btnOK_Click
        AddHandler Load, AddressOf frmInstrumentExceptionsList_Load
    End Sub

    Private Sub frmInstrumentExceptionsList_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' Stored exceptions go on the right as stored, even when the instrument query below would
        ' no longer return them.
        Dim stored As List(Of InstrumentExceptionDef) = InstrumentExceptionDef.StoredExceptions
        For Each d As InstrumentExceptionDef In stored
            lstExceptions.Items.Add(d)
        Next

        Using cn As New OleDb.OleDbConnection(DBConStr)
            cn.Open()
            ' Only active instruments that are document types are offered.
            Using cmd As New OleDb.OleDbCommand(SQLCompat("SELECT InstrumentID, Name FROM Instruments WHERE IsDocumentType = <TRUE /> AND Active = <TRUE /> ORDER BY Name"), cn)
                Using rd As OleDb.OleDbDataReader = cmd.ExecuteReader
                    While rd.Read
                        Dim id As Integer = CInt(rd("InstrumentID"))
                        ' Instruments already exempt are listed only on the right.
                        If stored.Exists(Function(d) d.ID = id) Then Continue While
                        ' Appending "" turns a null Name into an empty string.
                        lstAvailable.Items.Add(New InstrumentExceptionDef With {.ID = id, .Name = rd("Name") & ""})
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Shared Sub MoveSelected(ByVal source As ListBox, ByVal target As ListBox)
        ' The selection is copied first, because removing items from source while enumerating its
        ' SelectedItems would change that collection in the middle of the loop.
        Dim moving As New List(Of Object)
        For Each item As Object In source.SelectedItems
            moving.Add(item)
        Next
        For Each item As Object In moving
            ' Items are removed by reference, and the sorted target list places each one by its
            ' text.
            source.Items.Remove(item)
            target.Items.Add(item)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim list As New List(Of InstrumentExceptionDef)
        ' The list is built from the right-hand items in their displayed, sorted order.
        For Each d As InstrumentExceptionDef In lstExceptions.Items
            list.Add(d)
        Next
        ' Handlers run synchronously, so the caller has the list before the dialog closes.
        RaiseEvent ListUpdated(Me, New TypeEventArgs(Of List(Of InstrumentExceptionDef))(list))
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
