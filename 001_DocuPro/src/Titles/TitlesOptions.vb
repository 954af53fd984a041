' The titles module (CSA.Titles), the names under which its settings are kept in the Options
' table (read and written through DocuPro's GetOption/SetOption and their by-user and
' by-workstation forms). Written from the calls in frmOptions, TitleForm and the start page.

Namespace Global.CSA.Titles.Options

    ''' <summary>
    ''' The constants are the names under which settings are stored in the Options table, so
    ''' changing a value here stops the code from finding a setting that is already saved under the
    ''' old name. The private constructor at the next line means the class is never instantiated,
    ''' and its members are only read as Keys.Name.
    ''' </summary>
    Public NotInheritable Class Keys
        Private Sub New()
        End Sub

        ''' <summary>
        ''' TitleRepository.NextNumber reads this setting as the pattern of automatic title numbers.
        ''' In the pattern, [inc] or [inc:n] becomes the counter, padded with zeros to n digits, and
        ''' [year] becomes the current year. A blank pattern gives the bare counter.
        ''' </summary>
        Public Const AutoNumberFormat As String = "titles_auto_number_format"
        ''' <summary>
        ''' The counter is kept as text. NextNumber reads it with Val, so a missing or non-numeric
        ''' value gives 0 and numbering starts at 1. NextNumber writes it back, one past the number
        ''' it used, in the same transaction as the title it numbers.
        ''' </summary>
        Public Const NextAutoNumber As String = "titles_next_auto_number"
        Public Const TitlePrintCopies As String = "titles_title_print_copies"
        Public Const RecordedTitleDocType As String = "titles_recorded_title_doc_type"
        Public Const RecordedLienDocType As String = "titles_recorded_lien_doc_type"
        Public Const RecordedGrantorName As String = "titles_recorded_grantor_name"
        Public Const RecordedCashDrawer As String = "titles_recorded_cash_drawer"
        Public Const RecordedTitleDepartment As String = "titles_recorded_title_department"
        Public Const RecordedLienDepartment As String = "titles_recorded_lien_department"
        Public Const FTPServer As String = "titles_ftp_server"
        Public Const FTPDirectory As String = "titles_ftp_directory"
        Public Const FTPUsername As String = "titles_ftp_username"
        Public Const FTPPassword As String = "titles_ftp_password"
        Public Const ExportDestination As String = "titles_export_destination"
        Public Const RecordSalesTaxAsFileNumber As String = "titles_record_sales_tax_as_file_number"
        Public Const RecordSellerAsGrantor As String = "titles_record_seller_as_grantor"
        Public Const DefaultPages As String = "titles_default_pages"
        Public Const UsedTitlePriorState As String = "titles_used_title_prior_state"
        Public Const LienLine1Format As String = "titles_lien_line1_format"
        Public Const LienLine2Format As String = "titles_lien_line2_format"
        Public Const LienLine3Format As String = "titles_lien_line3_format"
        Public Const LienLine4Format As String = "titles_lien_line4_format"
        Public Const AutoReleaseLiens As String = "titles_auto_release_liens"
        Public Const IndexPriorTitle As String = "titles_index_prior_title"
        Public Const DefaultCheckSameAsOwner As String = "titles_default_check_same_as_owner"
        Public Const IndexLienDocument As String = "titles_index_lien_document"
        Public Const RecordLienHolderAsDebtor As String = "titles_record_lien_holder_as_debtor"
        Public Const PrintLabelsForOldTitles As String = "titles_print_labels_for_old_titles"
        Public Const AllowFutureDates As String = "titles_allow_future_dates"
        Public Const RequireBody As String = "titles_require_body"
        Public Const RequireOdometerFlag As String = "titles_require_odometer_flag"
        Public Const RequirePurchaseDateTimeFrame As String = "titles_require_purchase_date_time_frame"
        Public Const RequireSeller As String = "titles_require_seller"
        Public Const RequireUsedPriorState As String = "titles_require_used_prior_state"
        Public Const RequireVesselLength As String = "titles_require_vessel_length"
        Public Const RequireVin As String = "titles_require_vin"
        Public Const WarnPurchaseDateIsOld As String = "titles_warn_purchase_date_is_old"
        Public Const WarnPurchaseDateMonths As String = "titles_warn_purchase_date_months"
        Public Const RequireVehicleYear As String = "titles_require_vehicle_year"
        Public Const RequireOdometerReading As String = "titles_require_odometer_reading"
        Public Const WarnHINLessThan12Characters As String = "titles_warn_hin_less_than12_characters"
        Public Const WarnOdometerLessOnTransfer As String = "titles_warn_odometer_less_on_transfer"
        Public Const TitlePrinter As String = "titles_title_printer"
        Public Const ApplicationPrinter As String = "titles_application_printer"
        Public Const WatercraftAlpha As String = "titles_watercraft_alpha"
        Public Const TitlesGridView As String = "titles_titles_grid_view"

    End Class

End Namespace
