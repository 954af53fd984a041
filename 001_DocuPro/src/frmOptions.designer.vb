Partial Class frmOptions
    Inherits DocuproFormTemplate

    Public Sub New()
        colPanels = New Collection()
        mLabels = New Collection()
        colInstruments = New Collection()
        colClasses = New Collection()
        colMortgageRegInstruments = New Collection()
        colMortgageExemptInstruments = New Collection()
        colMortgageFeeInputs = New Collection()
        colPayOrderInstruments = New Collection()
        userDefinedInstrumentExceptions = Nothing
        _instruments = New Dictionary(Of Integer, String)()
        _originalFTPCaps = Nothing
        _capsSetting = False
        _iDocDates = New iDocDatesStore()
        _iDocDatesSource = New BindingSource()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
