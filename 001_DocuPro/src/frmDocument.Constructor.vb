' Gives the document form its starting state: the constructor sets every tracking collection,
' flag, counter and reference field to an empty or default value and only then builds the designer
' controls. Dispose releases the designer's component container before handing off to the base
' form's cleanup.
Imports DocuProExternalFactory
Imports System.Transactions
Imports DocuPro.Instruments.CODELINES
Imports System.Collections.Generic
Imports System.Windows.Threading
Imports Atalasoft.Annotate
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Fields are assigned before InitializeComponent, so any code reached while the controls are
    ''' built finds empty collections and false flags instead of Nothing.
    ''' </summary>
    Public Sub New()
        colInstruments = New Collection()
        colClasses = New Collection()
        colImagesToDelete = New Collection()
        dtGrantors = New DataTable()
        dtGrantees = New DataTable()
        dtImages = New DataTable()
        bEditingCollateral = False
        bEditingAssessorNumber = False
        mExcludeDupes = False
        _isSaving = False
        _birthInstrument = Nothing
        _deathInstrument = Nothing
        cImages = New Collection()
        bIsNewDoc = False
        bThumbsLoaded = False
        sReleasedBy = ""
        bSkipImageSave = False
        bIndexingComplete = False
        bWorkflowRowRemoved = False
        bRequiredFieldsMissing = False
        bRekeyGrantorAddress = False
        bRekeyGranteeAddress = False
        eRecorded = False
        ContainsPrivateImages = False
        NonDocumentImages = 0
        _viewerDetached = False
        _viewValidatedImage = True
        _currentAutoIndexField = ""
        _currentAutoIndexId = ""
        _volCertDisplay = ""
        _removedLegals = New List(Of Integer)()
        _removedRelated = New List(Of Integer)()
        _removedAssessors = New List(Of Integer)()
        _removedParties = New List(Of Integer)()
        _handlesAdded = New List(Of String)()
        _controlsIndexed = New List(Of String)()
        ' Maps an Integer key to the rectangle annotations drawn for it, and starts with no
        ' entries.
        _autoIndexingSelections = New Dictionary(Of Integer, List(Of Atalasoft.Annotate.UI.RectangleAnnotation))()
        _autoIndexing = New List(Of AutoIndexObject)()
        ' Starts at -1 because no auto-index page has been loaded yet.
        _autoIndexpageLoaded = -1
        _imageRotated = New Dictionary(Of Integer, Integer)()
        _subdueAnnotationRotation = False
        _heldLegal = Nothing
        _documentOpened = Nothing
        _logMessages = New List(Of modMain.LoggingMessage)()
        _commandReference = Nothing
        _connectionReference = Nothing
        _transactionReference = Nothing
        _governmentLots = Nothing
        ' The tooltip appears after 750 ms of hovering and stays for 5 seconds. It waits 500 ms
        ' between controls, and ShowAlways lets it show even when the form is not active.
        autoIndexTooltip = New System.Windows.Forms.ToolTip() With {.AutoPopDelay = 5000, .InitialDelay = 750, .ReshowDelay = 500, .ShowAlways = True}
        handledItem = 0
        handledView = ""
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The designer container can be Nothing, so it is checked before disposing. The check
            ' runs only on the disposing path.
            If components IsNot Nothing Then components.Dispose()
        End If
        ' The base form's Dispose always runs, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
