' Stand-in for DataDynamics ActiveReports: the report sections (page, group, report headers and
' footers, detail) with their controls and Format/BeforePrint/AfterPrint events, written from the
' calls in DocuPro.
Imports System.ComponentModel
Imports System.Drawing

Namespace DataDynamics.ActiveReports

    Public Enum SectionType
        ReportHeader = 0
        ReportFooter = 1
        PageHeader = 2
        PageFooter = 3
        GroupHeader = 4
        GroupFooter = 5
        Detail = 6
    End Enum

    Public Enum NewPage
        None = 0
        Before = 1
        After = 2
        BeforeAfter = 3
    End Enum

    Public Enum RepeatStyle
        None = 0
        OnPage = 1
    End Enum

    Public Enum GroupKeepTogether
        None = 0
        FirstDetail = 1
    End Enum

    Public Class ControlCollection
        Inherits System.Collections.ObjectModel.Collection(Of ARControl)

        Private ReadOnly _owner As Section
        Friend Sub New(ByVal owner As Section)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal controls As ARControl())
            For Each c In controls
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ARControl)
            item.Section = _owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public MustInherit Class Section
        Inherits Component

        Public Event Format As EventHandler
        Public Event BeforePrint As EventHandler
        Public Event AfterPrint As EventHandler

        Public Property Name As String = ""
        Public Property Height As Single
        Public Property Visible As Boolean = True
        Public Property BackColor As Color = Color.Transparent
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property KeepTogether As Boolean
        Public Property NewPage As NewPage = NewPage.None
        Public ReadOnly Property Controls As ControlCollection
        Friend Report As ActiveReport

        Protected Sub New(ByVal type As SectionType)
            Controls = New ControlCollection(Me)
            Me.Type = type
        End Sub

        Public ReadOnly Property Type As SectionType

        Friend Sub RaiseFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub
        Friend Sub RaiseBeforePrint()
            RaiseEvent BeforePrint(Me, EventArgs.Empty)
        End Sub
        Friend Sub RaiseAfterPrint()
            RaiseEvent AfterPrint(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The state of the section and its controls, to draw a page header or footer later.</summary>
        Friend Function SaveState() As Object()
            Return New Object() {Visible, Height, BackColor, Controls.Select(Function(c) c.SaveState()).ToList()}
        End Function
        Friend Sub RestoreState(ByVal s As Object())
            Visible = s(0) : Height = s(1) : BackColor = s(2)
            Dim l = DirectCast(s(3), List(Of Object()))
            For i = 0 To Math.Min(l.Count, Controls.Count) - 1
                Controls(i).RestoreState(l(i))
            Next
        End Sub
    End Class

    Public Class PageHeader
        Inherits Section
        Public Sub New()
            MyBase.New(SectionType.PageHeader)
        End Sub
    End Class

    Public Class PageFooter
        Inherits Section
        Public Sub New()
            MyBase.New(SectionType.PageFooter)
        End Sub
    End Class

    Public Class ReportHeader
        Inherits Section
        Public Sub New()
            MyBase.New(SectionType.ReportHeader)
        End Sub
    End Class

    Public Class ReportFooter
        Inherits Section
        Public Sub New()
            MyBase.New(SectionType.ReportFooter)
        End Sub
    End Class

    Public Class Detail
        Inherits Section
        Public Property ColumnSpacing As Single
        Public Sub New()
            MyBase.New(SectionType.Detail)
        End Sub

        ''' <summary>Adds an entry for the current page to the document's table of contents.</summary>
        Public Sub AddBookmark(ByVal text As String)
            Report?.AddBookmark(text)
        End Sub
    End Class

    ''' <summary>Starts a new group whenever the value of DataField changes (an empty DataField makes one group).</summary>
    Public Class GroupHeader
        Inherits Section
        Public Property DataField As String = ""
        Public Property RepeatStyle As RepeatStyle = RepeatStyle.None
        Public Property GroupKeepTogether As GroupKeepTogether = GroupKeepTogether.None
        Public Sub New()
            MyBase.New(SectionType.GroupHeader)
        End Sub
    End Class

    Public Class GroupFooter
        Inherits Section
        Public Sub New()
            MyBase.New(SectionType.GroupFooter)
        End Sub
    End Class

    Public Class SectionCollection
        Inherits System.Collections.ObjectModel.Collection(Of Section)

        Private ReadOnly _owner As ActiveReport
        Friend Sub New(ByVal owner As ActiveReport)
            _owner = owner
        End Sub

        Public Overloads Function Add(ByVal type As SectionType, ByVal name As String) As Section
            Dim s As Section
            Select Case type
                Case SectionType.PageHeader : s = New PageHeader
                Case SectionType.PageFooter : s = New PageFooter
                Case SectionType.ReportHeader : s = New ReportHeader
                Case SectionType.ReportFooter : s = New ReportFooter
                Case SectionType.GroupHeader : s = New GroupHeader
                Case SectionType.GroupFooter : s = New GroupFooter
                Case Else : s = New Detail
            End Select
            s.Name = name
            s.Height = 0.25F
            Add(s)
            Return s
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Section
            Get
                Return Me.FirstOrDefault(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Section)
            item.Report = _owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

End Namespace
