' DocuPro.MarriageLicense (imported by frmOptions): the keys of the marriage license settings kept
' in the Options table, edited in frmMarriageManagement and read by the marriage module, the
' license window and the license export.

Namespace MarriageLicense

    Public NotInheritable Class MarriageOptions
        Private Sub New()
        End Sub

        ''' <summary>Text put before each license number.</summary>
        Public Const LicensePrefix As String = "ml_license_prefix"
        ''' <summary>The number the next new license gets.</summary>
        Public Const NextLicenseNumber As String = "ml_next_license_number"
        ''' <summary>Days an issued license stays valid (its expiration date).</summary>
        Public Const ValidDays As String = "ml_valid_days"
        ''' <summary>Under this age an applicant is warned about (consent).</summary>
        Public Const MinimumAge As String = "ml_minimum_age"
        ''' <summary>The county the ceremony is in by default.</summary>
        Public Const DefaultCounty As String = "ml_default_county"
        ''' <summary>The license layout (a file made in the layout designer); empty: built-in.</summary>
        Public Const LicenseLayout As String = "ml_license_layout"
        ''' <summary>Where licenses are exported: ftp host (host or host:port), user, password and folder.</summary>
        Public Const FtpHost As String = "ml_ftp_host"
        Public Const FtpUser As String = "ml_ftp_user"
        Public Const FtpPassword As String = "ml_ftp_password"
        Public Const FtpFolder As String = "ml_ftp_folder"
    End Class

End Namespace
