' Stand-in for Infragistics Windows Forms toolbars (Infragistics.Win.UltraWinToolbars): the tool
' click arguments that frmMain.HandleTBEvent reads, written from the calls in DocuPro.

Namespace Infragistics.Win.UltraWinToolbars

    ''' <summary>A toolbar tool: its Key names it; IsActiveTool tells whether a state tool is down.</summary>
    Public Class ToolBase
        Public Property Key As String = ""
        Public Property IsActiveTool As Boolean
    End Class

    ''' <summary>Arguments of a tool click: the tool clicked.</summary>
    Public Class ToolClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Tool As ToolBase
    End Class

End Namespace
