' Utilities.Contracts: the small contracts the notification pieces share (an event argument that
' carries one value, the base of an alert that may play a sound), the per-user option keys of
' the alerts (Utilities.Keys.Alerts), the global option keys of eRecording (taxes, package
' splitting, package time) and of party-name formatting that the options window edits, and the
' labels folder under the resource folder.

Namespace Global.DocuPro.Utilities.Contracts

    ''' <summary>
    ''' Event data that carries one value of type T (a deleted document, a notification, a count).
    ''' </summary>
    Public Class TypeEventArgs(Of T)
        Inherits EventArgs

        Public Sub New(ByVal value As T)
            Me.Value = value
        End Sub

        Public ReadOnly Property Value As T
    End Class

    ''' <summary>
    ''' An alert that can play a sound file. FileLocation is the sound's path; ShouldPlaySound is
    ''' False when no file is set or the file is missing, so the player is never asked to open
    ''' nothing.
    ''' </summary>
    Public MustInherit Class AAlert

        Public Property FileLocation As String = ""

        Public Overridable Function ShouldPlaySound() As Boolean
            Return Not String.IsNullOrEmpty(FileLocation) AndAlso System.IO.File.Exists(FileLocation)
        End Function

        ''' <summary>
        ''' A per-user toast setting is on when it reads yes, true or 1.
        ''' </summary>
        Protected Shared Function IsOn(ByVal optionValue As String) As Boolean
            Select Case (If(optionValue, "")).Trim.ToLower
                Case "yes", "true", "1"
                    Return True
            End Select
            Return False
        End Function
    End Class

End Namespace

Namespace Global.DocuPro.Utilities.Keys

    ''' <summary>
    ''' Per-user alert options (Options rows with a UserID): the toast setting is yes or no,
    ''' the sound setting is the path of the sound file to play (empty for none).
    ''' </summary>
    Public NotInheritable Class Alerts
        Public Const ToastForERecording As String = "alert_erecording_toast"
        Public Const SoundForERecording As String = "alert_erecording_sound"
    End Class

    ''' <summary>
    ''' Global eRecording options: the tax formulas and the PRIA descriptions they are posted
    ''' under, where a split package's blank page goes ("front" or "back"), and whether an
    ''' accepted package takes the default package time ("no" turns it off).
    ''' </summary>
    Public NotInheritable Class eRecording
        Public Const DeedTaxFormula As String = "eRecording_DeedTaxFormula"
        Public Const DeedTaxPRIADescription As String = "eRecording_DeedTaxPRIADescription"
        Public Const MortgageTaxFormula As String = "eRecording_MortgageTaxFormula"
        Public Const MortgageTaxPRIADescription As String = "eRecording_MortgageTaxPRIADescription"
        Public Const PublicTrustTaxFormula As String = "eRecording_PublicTrustTaxFormula"
        Public Const PublicTrustTaxPRIADescription As String = "eRecording_PublicTrustTaxPRIADescription"
        Public Const BlankPageInFrontOrBack As String = "eRecording_BlankPageInFrontOrBack"
        Public Const UseDefaultPackageTime As String = "eRecording_UseDefaultPackageTime"
    End Class

    ''' <summary>
    ''' Formatting options: the order of the name parts in an eRecording party name
    ''' (GrantorGranteeNameFormatControl's tokens, e.g. "[Last], [First] [Middle] [Suffix]").
    ''' </summary>
    Public NotInheritable Class Formatting
        Public Const eRecordingNameFormat As String = "eRecording_NameFormat"
    End Class

    ''' <summary>Folders under the resource folder (Repository.Paths.DocurProResourcePath).</summary>
    Public NotInheritable Class Resources
        Public Const LabelsSubPath As String = "\Labels"
    End Class

End Namespace
