' Stand-in for DevExpress Utils and Data: the shared enums, appearance and layout-option objects, written from the calls in DocuPro.
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    ''' <summary>
    ''' This stub's HorzAlignment stops at Center and defines no Far member, unlike the DevExpress
    ''' enum, which also has Far for right-aligned text.
    ''' </summary>
    Public Enum HorzAlignment
        [Default]
        Near
        Center
    End Enum

    ''' <summary>A key combination shown next to an editor button (stored only).</summary>
    Public Class KeyShortcut
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    ''' <summary>Format applied to a column's values: FormatString through String.Format's composite syntax.</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType = FormatType.None
        Public Property FormatString As String = ""

        Public Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If FormatType = FormatType.None OrElse String.IsNullOrEmpty(FormatString) Then Return Convert.ToString(value)
            Try
                If FormatString.Contains("{") Then Return String.Format(FormatString, value)
                If TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(FormatString, Nothing)
            Catch ex As FormatException
            End Try
            Return Convert.ToString(value)
        End Function
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment = HorzAlignment.Default
    End Class

    ''' <summary>Colours and font of a painted element; setting a colour also sets its Use flag.</summary>
    Public Class AppearanceObject
        Private mBack, mFore As Color
        Private mFont As Font
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property BackColor2 As Color
        Public Property GradientMode As Drawing2D.LinearGradientMode

        Public Property BackColor As Color
            Get
                Return mBack
            End Get
            Set(ByVal value As Color)
                mBack = value
                Options.UseBackColor = True
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return mFore
            End Get
            Set(ByVal value As Color)
                mFore = value
                Options.UseForeColor = True
            End Set
        End Property
        Public Property Font As Font
            Get
                Return If(mFont, Control.DefaultFont)
            End Get
            Set(ByVal value As Font)
                mFont = value
                Options.UseFont = value IsNot Nothing
            End Set
        End Property
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class OptionsColumnLayout
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
        Public Property StoreLayout As Boolean = True
        Public Property AddNewColumns As Boolean = True
    End Class

    Public Class OptionsLayoutBase
    End Class

    ''' <summary>Which parts of a grid view RestoreLayoutFromStream applies.</summary>
    Public Class OptionsLayoutGrid
        Inherits OptionsLayoutBase
        Public ReadOnly Property Columns As New OptionsColumnLayout
        Public Property StoreAppearance As Boolean
        Public Property StoreDataSettings As Boolean = True
        Public Property StoreVisualOptions As Boolean = True
    End Class

End Namespace

Namespace DevExpress.Utils.Drawing
    ''' <summary>One inner element painted inside another (e.g. a header's filter button).</summary>
    Public Class DrawElementInfo
        Public Sub New(ByVal elementInfo As Object)
            Me.ElementInfo = elementInfo
        End Sub
        Public ReadOnly Property ElementInfo As Object
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal controllerRow As Integer)
            Me.ControllerRow = controllerRow
        End Sub
        Public ReadOnly Property ControllerRow As Integer
    End Class
End Namespace
