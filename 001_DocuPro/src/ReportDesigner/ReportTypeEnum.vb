Namespace ReportDesigner
    ''' <summary>
    ''' What a stored report layout (ReportDefinitions.ReportType) prints. 0 means not set; the
    ''' title window reads title layouts as type 3 and title applications as type 4.
    ''' </summary>
    Public Enum ReportTypeEnum
        Torrens = 1
        Title = 3
        TitleApplication = 4
    End Enum
End Namespace
