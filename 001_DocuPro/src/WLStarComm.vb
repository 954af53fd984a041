' The receipt/validation printer of the cash drawer (modMain.ReceiptPrinting.vb PrintValidation, PopCashDrawer,
' SendValidationText): a print job is started, raw output and commands are collected, and Print
' sends the job to SpoolPrinter. A plain device: the text (control codes dropped) is printed as one
' page on that printer, or the machine's default printer when it is not installed; a drawer-open
' command has no drawer to open here.
Imports System.Drawing.Printing

Public Class WLStarComm
    Public Enum Protocols
        OPOS
        Serial
    End Enum

    Public Enum PrinterCommands
        OpenDrawer1
        OpenDrawer2
    End Enum

    Public Property Protocol As Protocols = Protocols.OPOS
    Public Property SpoolPrinter As String = ""

    Private _job As System.Text.StringBuilder
    Private ReadOnly _commands As New List(Of PrinterCommands)

    ''' <summary>The commands of the last job sent (a drawer has nothing to open on this machine).</summary>
    Public ReadOnly Property Commands As List(Of PrinterCommands)
        Get
            Return _commands
        End Get
    End Property

    Public Sub StarComm_InitializePrintJob()
        _job = New System.Text.StringBuilder
        _commands.Clear()
    End Sub

    Public Sub StarComm_Output(ByVal text As String)
        If _job Is Nothing Then StarComm_InitializePrintJob()
        ' ESC sequences carry one or two argument characters after the command letter.
        Dim clean = System.Text.RegularExpressions.Regex.Replace(text, ChrW(27) & "(\+A.|l|\x0C.|.)", "")
        For Each ch In clean
            If ch = vbLf OrElse ch = vbCr OrElse Not Char.IsControl(ch) Then _job.Append(ch)
        Next
    End Sub

    Public Sub StarComm_Command(ByVal command As PrinterCommands)
        _commands.Add(command)
    End Sub

    ''' <summary>Prints the collected text; a job with no text prints nothing.</summary>
    Public Sub StarComm_Print()
        If _job Is Nothing Then Return
        Dim text = _job.ToString.Replace(vbCr, "").Trim(ChrW(10))
        _job = Nothing
        If text = "" Then Return
        Using pd As New PrintDocument
            pd.DocumentName = "Validation"
            If SpoolPrinter <> "" AndAlso PrinterSettings.InstalledPrinters.Cast(Of String).Contains(SpoolPrinter) Then pd.PrinterSettings.PrinterName = SpoolPrinter
            pd.PrintController = New StandardPrintController
            AddHandler pd.PrintPage, Sub(s, e)
                                         DrawInHundredths(e.Graphics)
                                         Using f = PageFont(e.Graphics, "Courier New", 10)
                                             e.Graphics.DrawString(text, f, Brushes.Black, e.MarginBounds.X, e.MarginBounds.Y)
                                         End Using
                                     End Sub
            pd.Print()
        End Using
    End Sub
End Class
