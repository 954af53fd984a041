' Stand-in for Infragistics Windows Forms toolbars (Infragistics.Win.UltraWinToolbars): the tool
' click arguments that frmMain.HandleTBEvent reads, written from the calls in DocuPro.

Namespace Infragistics.Win.UltraWinToolbars

    ''' <summary>A toolbar tool: its Key names it; IsActiveTool tells whether a state tool is down.</summary>
    Public Class ToolBase
        Public Property Key As String = ""
        Public Property IsActiveTool As Boolean

        Public Sub New(key As String)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>Arguments of a tool click: the tool clicked.</summary>
    Public Class ToolClickEventArgs
        Inherits EventArgs

        Private ReadOnly _tool As ToolBase

        Public Sub New(tool As ToolBase)
            _tool = tool
        End Sub

        Public ReadOnly Property Tool As ToolBase
            Get
                Return _tool
            End Get
        End Property
    End Class

End Namespace
