' The fee inputs and fee lines of one receipt item: the bindings the receipt item dialogs and the
' automated receipts share (frmReceipt.vb AddMultiInstrument: ReceiptItemDetailBinding,
' FeeInputBinding, FeeItemBinding), and the control that edits them (frmMultiInstrument.ReceiptItemDetail1).
' A fee is its FeeItems.Formula with each fee input's Code replaced by the input's value,
' evaluated by ExpEval.mcCalc.
Imports System.Data.OleDb

Public Class FeeInputBinding
    Public Property ID As Integer
    Public Property Name As String
    Public Property Code As String
    Public Property Type As String
    Public Property InternalType As String
    Public Property MaxLength As Integer
    Public Property Value As String = ""
End Class

Public Class FeeItemBinding
    Public Property FeeItemID As Integer
    Public Property Name As String
    Public Property Formula As String
    Public Property AccountID As Integer
    Public Property FeeAmount As Decimal
    Public Property [Error] As String
End Class

Public Class ReceiptItemBinding
    Public Property FeeInputs As New List(Of FeeInputBinding)
    Public Property FeeItems As New List(Of FeeItemBinding)

    Public ReadOnly Property Total As Decimal
        Get
            Return FeeItems.Sum(Function(f) f.FeeAmount)
        End Get
    End Property

    ''' <summary>
    ''' The active fee items of each instrument's fee structure in the department, and the fee inputs
    ''' their formulas name (with documentInputs, also every input that fills a document field).
    ''' </summary>
    Public Shared Function Load(ByVal deptID As Integer, ByVal instrumentIDs As IEnumerable(Of Integer), ByVal documentInputs As Boolean) As ReceiptItemBinding
        Dim b As New ReceiptItemBinding
        ' One connection and one command serve the fee item query for every instrument and then
        ' the fee input query.
        Using cn As New OleDbConnection(DBConStr), cmd As New OleDbCommand()
            cn.Open()
            cmd.Connection = cn
            ' Each instrument appends its own rows, so fee items are not merged across
            ' instruments. With no instruments, FeeItems stays empty and no formula can name an
            ' input.
            For Each instrumentID In instrumentIDs
                cmd.CommandText = "SELECT FeeItems.FeeItemID, FeeItems.Name, FeeItems.Formula, FeeItems.AccountID FROM FeeItems INNER JOIN DeptInstruments ON FeeItems.FeeStructureID = DeptInstruments.FeeStructureID WHERE DeptInstruments.InstrumentID = ? AND DeptInstruments.DeptID = ? AND FeeItems.Active = 1 ORDER BY FeeItems.FeeItemID"
                ' The ? markers are positional, so the parameters are cleared for each instrument
                ' and added in the SQL's order: instrument first, then department.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", instrumentID)
                cmd.Parameters.AddWithValue("?", deptID)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        ' A null AccountID reads as "" and Val turns it into 0.
                        b.FeeItems.Add(New FeeItemBinding With {.FeeItemID = CInt(r("FeeItemID")), .Name = r("Name") & "", .Formula = r("Formula") & "", .AccountID = CInt(Val(r("AccountID") & ""))})
                    End While
                End Using
            Next
            ' The fee input query has no markers, so the last instrument's parameters must not
            ' stay on the command.
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT * FROM FeeInputs ORDER BY SortOrder"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim code As String = r("Code") & ""
                    Dim internalType As String = r("InternalType") & ""
                    ' An input is kept when its code occurs anywhere in any formula, compared
                    ' without case, so the formulas must be loaded before this query runs. Kept
                    ' inputs stay in SortOrder order, which is the order BuildEditors lays them
                    ' out.
                    If (code <> "" AndAlso b.FeeItems.Any(Function(f) f.Formula.IndexOf(code, StringComparison.OrdinalIgnoreCase) >= 0)) OrElse (documentInputs AndAlso internalType <> "") Then
                        b.FeeInputs.Add(New FeeInputBinding With {.ID = CInt(r("FeeInputID")), .Name = r("Name") & "", .Code = code, .Type = r("Type") & "", .InternalType = internalType, .MaxLength = CInt(Val(r("MaxLength") & ""))})
                    End If
                End While
            End Using
        End Using
        ' Every Value is still blank here, so this gives the starting fees and Total is usable as
        ' soon as Load returns.
        b.Calculate()
        Return b
    End Function

    Public Function FindInput(ByVal code As String) As FeeInputBinding
        ' Codes compare without case, as Evaluate replaces them. The result is Nothing when no
        ' input has the code.
        Return FeeInputs.FirstOrDefault(Function(i) String.Equals(i.Code, code, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>Evaluates every fee; a formula that does not evaluate gives 0 and keeps its message in Error.</summary>
    Public Sub Calculate()
        For Each fee In FeeItems
            ' Cleared first so that a fee that failed on an earlier call loses its old message
            ' once it evaluates.
            fee.Error = Nothing
            Try
                fee.FeeAmount = Evaluate(fee.Formula)
            Catch ex As Exception
                fee.FeeAmount = 0
                fee.Error = ex.Message
            End Try
        Next
    End Sub

    ''' <summary>"[pages]*5" with pages 3 gives 15.00. Booleans are 1 or 0, numbers 0 when blank, text quoted.</summary>
    Public Function Evaluate(ByVal formula As String) As Decimal
        If String.IsNullOrWhiteSpace(formula) Then Return 0
        Dim expr As String = formula
        ' Longer codes first, so a code inside another code is not replaced in it.
        For Each inp In FeeInputs.Where(Function(i) i.Code <> "").OrderByDescending(Function(i) i.Code.Length)
            Dim v As String
            ' Type decides how the value is written into the expression. "b" becomes 1 or 0
            ' through IsTrue. "i", "n", "c" and blank types go through Val, so "3 pages" gives 3
            ' and "abc" gives 0, written with a period for decimals whatever the culture. Any
            ' other type becomes quoted text with its apostrophes removed.
            Select Case inp.Type
                Case "b"
                    v = If(IsTrue(inp.Value), "1", "0")
                Case "i", "n", "c", ""
                    v = Val(inp.Value & "").ToString(Globalization.CultureInfo.InvariantCulture)
                Case Else
                    v = "'" & (inp.Value & "").Replace("'", "") & "'"
            End Select
            ' CompareMethod.Text matches the code in any case, so "[PAGES]" in a formula takes the
            ' value of the input whose code is "[pages]".
            expr = Replace(expr, inp.Code, v, Compare:=CompareMethod.Text)
        Next
        Dim result = New ExpEval.mcCalc().evaluate(expr)
        ' A comparison formula such as "[pages]>2" yields a Boolean, which counts as 1 or 0.
        If TypeOf result Is Boolean Then Return If(CBool(result), 1D, 0D)
        ' Math.Round on a Decimal rounds halves to the even digit, so 2.345 gives 2.34 and 2.355
        ' gives 2.36.
        Return Math.Round(Convert.ToDecimal(result, Globalization.CultureInfo.InvariantCulture), 2)
    End Function

    Public Shared Function IsTrue(ByVal value As String) As Boolean
        ' Blank and Nothing fall to False. "-1" is Visual Basic's numeric True, and "True" from
        ' Boolean.ToString matches once lowered.
        Select Case (value & "").Trim.ToLower
            Case "true", "1", "yes", "-1" : Return True
        End Select
        Return False
    End Function
End Class

Public Class ReceiptItemDetailBinding
    Public Property ReceiptItem As ReceiptItemBinding
End Class

''' <summary>Edits the fee inputs of a ReceiptItemDetailBinding and shows its fees and total as they change.</summary>
Public Class ReceiptItemDetail
    Inherits UserControl

    Private _context As ReceiptItemDetailBinding
    Private ReadOnly pnlInputs As New TableLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .ColumnCount = 2}
    Private ReadOnly lvFees As New ListView With {.Dock = DockStyle.Bottom, .Height = 110, .View = View.Details, .FullRowSelect = True, .GridLines = True}
    Private ReadOnly lblTotal As New Label With {.Dock = DockStyle.Bottom, .Height = 22, .TextAlign = ContentAlignment.MiddleRight, .Font = New Font("Tahoma", 9.75!, FontStyle.Bold)}
    Private _readOnly As Boolean

    Public Event FeesChanged As EventHandler

    ''' <summary>
    ''' Docked controls are laid out in reverse order of adding, so lblTotal takes the bottom edge
    ''' first, lvFees sits above it and pnlInputs fills what is left.
    ''' </summary>
    Public Sub New()
        pnlInputs.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 150))
        pnlInputs.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        lvFees.Columns.Add("Fee", 220)
        lvFees.Columns.Add("Amount", 90, HorizontalAlignment.Right)
        Controls.Add(pnlInputs)
        Controls.Add(lvFees)
        Controls.Add(lblTotal)
        Size = New Size(380, 300)
    End Sub

    Public Property DataContext As Object
        Get
            Return _context
        End Get
        Set(ByVal value As Object)
            ' DirectCast throws for any other type. Nothing is accepted and leaves the control
            ' with no editors and an empty fee list.
            _context = DirectCast(value, ReceiptItemDetailBinding)
            BuildEditors()
        End Set
    End Property

    Public Property [ReadOnly] As Boolean
        Get
            Return _readOnly
        End Get
        Set(ByVal value As Boolean)
            _readOnly = value
            ' Only editors change; labels stay enabled and keep their normal look.
            For Each c As Control In pnlInputs.Controls
                If Not TypeOf c Is Label Then c.Enabled = Not value
            Next
        End Set
    End Property

    Private Sub BuildEditors()
        pnlInputs.SuspendLayout()
        ' Old editors are removed before rows are added, so setting DataContext again rebuilds the
        ' panel from nothing.
        pnlInputs.Controls.Clear()
        pnlInputs.RowStyles.Clear()
        pnlInputs.RowCount = 0
        If _context IsNot Nothing Then
            For Each feeInput In _context.ReceiptItem.FeeInputs
                ' A separate variable per pass, so each editor's handler writes to its own input.
                Dim inp = feeInput
                Dim editor As Control
                If inp.Type = "b" Then
                    Dim chk As New CheckBox With {.Checked = ReceiptItemBinding.IsTrue(inp.Value)}
                    ' Writing back "True" or "False" turns a stored "yes" or "1" into the form
                    ' IsTrue and Evaluate read, before any fee is worked out.
                    inp.Value = chk.Checked.ToString
                    AddHandler chk.CheckedChanged, Sub()
                                                        inp.Value = chk.Checked.ToString
                                                        Recalculate()
                                                    End Sub
                    editor = chk
                Else
                    Dim txt As New TextBox With {.Text = inp.Value, .Width = 200}
                    If inp.MaxLength > 0 Then txt.MaxLength = inp.MaxLength
                    AddHandler txt.TextChanged, Sub()
                                                   inp.Value = txt.Text
                                                   Recalculate()
                                               End Sub
                    editor = txt
                End If
                editor.Name = "inp" & inp.ID
                editor.Enabled = Not _readOnly
                ' The row count grows first and the new row is RowCount - 1, so the label lands in
                ' column 0 and its editor in column 1 of the same row.
                pnlInputs.RowCount += 1
                pnlInputs.Controls.Add(New Label With {.Text = inp.Name & ":", .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, pnlInputs.RowCount - 1)
                pnlInputs.Controls.Add(editor, 1, pnlInputs.RowCount - 1)
            Next
        End If
        pnlInputs.ResumeLayout()
        ' Runs even with no context so the fee list is emptied. In that case FeesChanged is not
        ' raised, because Recalculate returns before it.
        Recalculate()
    End Sub

    Public Sub Recalculate()
        lvFees.Items.Clear()
        If _context Is Nothing Then Return
        ' Every keystroke or check change reaches here and reevaluates all fees, not only those
        ' that use the changed input.
        _context.ReceiptItem.Calculate()
        For Each fee In _context.ReceiptItem.FeeItems
            Dim item = lvFees.Items.Add(fee.Name)
            ' A failed fee shows "error" in place of an amount, with its message as the row's
            ' tooltip.
            item.SubItems.Add(If(fee.Error Is Nothing, Format(fee.FeeAmount, "Currency"), "error"))
            If fee.Error IsNot Nothing Then item.ToolTipText = fee.Error
        Next
        lblTotal.Text = "Total: " & Format(_context.ReceiptItem.Total, "Currency")
        ' Raised after the list and total are updated, so a handler that reads Total sees the new
        ' sum.
        RaiseEvent FeesChanged(Me, EventArgs.Empty)
    End Sub
End Class
