' The titles module (CSA.Titles), the checks a title passes before it is saved: what is always
' required, and the requirements and warnings the titles options switch on. Critical errors stop
' the save; the others are warnings the user may accept. Written from the calls in TitleForm.IsValid.
Imports CSA.Titles.Domain

Namespace Global.CSA.Titles.Validation

    ''' <summary>
    ''' One result of a check: its message, and whether it blocks the save (critical) or is only a
    ''' warning.
    ''' </summary>
    Public Class ValidationError
        Public Sub New(message As String, isCritical As Boolean)
            Me.Message = message
            Me.IsCritical = isCritical
        End Sub

        Public ReadOnly Property Message As String
        Public ReadOnly Property IsCritical As Boolean

        ''' <summary>
        ''' Returning the message means an error shows its text wherever it is turned into a string.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Message
        End Function
    End Class

    ''' <summary>
    ''' Built around one title. The caller sets the Require and Warn switches, calls Validate, then
    ''' reads Errors.
    ''' </summary>
    Public Class TitleValidator

        Private ReadOnly _title As Title

        Public Sub New(title As Title)
            _title = title
        End Sub

        ''' <summary>
        ''' Every switch starts False, so until some are turned on Validate checks only the number,
        ''' issue date, owner name, liens and future purchase dates.
        ''' </summary>
        Public Property RequireBody As Boolean
        Public Property RequireOdometerFlag As Boolean
        Public Property RequireOdometerReading As Boolean
        Public Property RequirePurchaseDateTimeFrame As Boolean
        Public Property RequireSeller As Boolean
        Public Property RequireUsedPriorState As Boolean
        Public Property RequireVesselLength As Boolean
        Public Property RequireVin As Boolean
        Public Property RequireVehicleYear As Boolean
        Public Property AllowFuturePurchaseDates As Boolean
        Public Property WarnPurchaseDateIsOld As Boolean
        ''' <summary>
        ''' How many months back the purchase date may be before warning; it is used only when
        ''' WarnPurchaseDateIsOld is set.
        ''' </summary>
        Public Property WarnPurchaseDateMonths As Integer = 6
        Public Property WarnHINLessThan12Characters As Boolean
        Public Property WarnOdometerLessOnTransfer As Boolean

        ''' <summary>
        ''' Errors always returns this same list, and Validate clears and refills it, so a reference
        ''' taken earlier sees the newest results.
        ''' </summary>
        Private ReadOnly _errors As New List(Of ValidationError)
        ''' <summary>What the last Validate found.</summary>
        Public ReadOnly Property Errors As List(Of ValidationError)
            Get
                Return _errors
            End Get
        End Property

        ''' <summary>True when the title passes every check; otherwise Errors lists what failed.</summary>
        Public Function Validate() As Boolean
            ' Clearing first keeps errors from an earlier call from carrying into this one.
            _errors.Clear()
            Dim t = _title
            Dim watercraft = t.TitleType = TitleTypes.Watercraft
            ' An unknown IsNew (Nothing) gives False here, so the title counts as used.
            Dim isUsed = Not t.IsNew.GetValueOrDefault()

            ' The title number is required only while ObjectState is Untouched; titles in any
            ' other state skip this check.
            If t.ObjectState = DomainObjectStates.Untouched AndAlso Blank(t.Number) Then Critical("Please enter the title number.")
            If Not t.IssueDate.HasValue Then Critical("Please enter the issue date.")
            If Blank(t.OwnerName) Then Critical("Please enter the owner's name.")
            If RequireVin AndAlso Blank(t.VIN) Then Critical(If(watercraft, "Please enter the HIN.", "Please enter the VIN."))
            ' Only watercraft get this warning, where the VIN field holds the HIN. A blank value
            ' is left to RequireVin; for example " AB123 " trims to 5 characters and warns.
            If WarnHINLessThan12Characters AndAlso watercraft AndAlso Not Blank(t.VIN) AndAlso t.VIN.Trim().Length < 12 Then
                Warn("The HIN is shorter than 12 characters.")
            End If
            If RequireVehicleYear AndAlso Not t.Year.HasValue Then Critical("Please enter the year.")
            ' For watercraft the OdometerRead field holds the vessel length, so body, odometer
            ' flag and odometer reading are checked only for other title types.
            If Not watercraft Then
                If RequireBody AndAlso Blank(t.Body) Then Critical("Please enter the body type.")
                If RequireOdometerFlag AndAlso Blank(t.OdometerFlag) Then Critical("Please enter the odometer flag.")
                If RequireOdometerReading AndAlso Not t.OdometerRead.HasValue Then Critical("Please enter the odometer reading.")
            ElseIf RequireVesselLength AndAlso Not t.OdometerRead.HasValue Then
                Critical("Please enter the vessel length.")
            End If
            If RequireSeller AndAlso Blank(t.SellerName) Then Critical("Please enter the seller's name.")
            If RequireUsedPriorState AndAlso isUsed AndAlso Blank(t.State) Then Critical("Please enter the prior state of a used vehicle.")
            If RequirePurchaseDateTimeFrame AndAlso Not t.PurchaseDate.HasValue Then Critical("Please enter the purchase date.")
            ' Both date checks compare only the date part. With WarnPurchaseDateMonths at 6, a
            ' purchase 7 months ago warns, but one exactly 6 months ago does not, because the
            ' comparison is strict.
            If t.PurchaseDate.HasValue Then
                If Not AllowFuturePurchaseDates AndAlso t.PurchaseDate.Value.Date > Date.Today Then Critical("The purchase date is in the future.")
                If WarnPurchaseDateIsOld AndAlso t.PurchaseDate.Value.Date < Date.Today.AddMonths(-WarnPurchaseDateMonths) Then
                    Warn(String.Format("The purchase date is more than {0} months ago.", WarnPurchaseDateMonths))
                End If
            End If
            ' Both readings must be present. For example, 40000 against a previous 52000 warns,
            ' and the message shows 52000.
            If WarnOdometerLessOnTransfer AndAlso t.PreviousTitle IsNot Nothing AndAlso t.OdometerRead.HasValue AndAlso
               t.PreviousTitle.OdometerRead.HasValue AndAlso t.OdometerRead.Value < t.PreviousTitle.OdometerRead.Value Then
                Warn(String.Format("The odometer reading is less than the previous title's ({0}).", t.PreviousTitle.OdometerRead.Value))
            End If
            ' Exit For stops at the first lien with a blank holder, so there is one message
            ' however many liens are blank.
            For Each l In t.TitleLiens
                If Blank(l.LienHolder) Then
                    Critical("Please enter the lien holder of every lien.")
                    Exit For
                End If
            Next
            ' Warnings also make the result False; the caller tells blocking failures from
            ' warnings by IsCritical.
            Return _errors.Count = 0
        End Function

        Private Shared Function Blank(s As String) As Boolean
            Return String.IsNullOrWhiteSpace(s)
        End Function

        Private Sub Critical(message As String)
            _errors.Add(New ValidationError(message, True))
        End Sub

        Private Sub Warn(message As String)
            _errors.Add(New ValidationError(message, False))
        End Sub

    End Class

End Namespace
