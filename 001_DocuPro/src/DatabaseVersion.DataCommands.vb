Imports System.Data
Imports DocuPro.CountryFactory.Enums
Imports DocuPro.CountryFactory.France.Enums
Imports DocuPro.CountryFactory.Canada.Canada_AB
Imports System.Data.SqlClient
Imports System.Transactions
Imports DocuPro.CountryFactory.Canada.Enums
Imports DocuPro.Enums

Partial Public Class DatabaseVersion


#Region "Declarations"
    ''' <summary>
    ''' This is a value type, so assigning or passing it copies all four fields, and changing a copy
    ''' leaves the original unchanged.
    ''' </summary>
    Public Structure DataCommand
        ''' <summary>
        ''' Members declared with Dim inside a Structure are Public, so callers read and write this
        ''' field directly. A DataCommand created without setting it, as in Dim cmd As DataCommand,
        ''' holds Nothing here rather than text, so any code that runs or concatenates it must allow
        ''' for Nothing. The string has no length limit of its own, so one value can carry a whole
        ''' multi-statement batch such as the semicolon-joined UPDATE text built in this class.
        ''' </summary>
        Dim SQL As String
        ''' <summary>
        ''' Also Public, and also Nothing until assigned. It is stored separately from SQL, so
        ''' changing the statement text does not change this description; whoever fills the
        ''' structure must keep the two in step.
        ''' </summary>
        Dim Description As String
        ''' <summary>
        ''' An Integer defaults to 0 when a DataCommand is created without setting it, and can hold
        ''' any value from -2,147,483,648 to 2,147,483,647. The structure enforces no range,
        ''' ordering or uniqueness, so two commands may carry the same Version. Any rule about which
        ''' version runs first must be kept by the code that builds or sorts these commands.
        ''' </summary>
        Dim Version As Integer
        ''' <summary>
        ''' A Boolean defaults to False, so a command built without assigning this field has the
        ''' flag off. Every command that needs it on must set it explicitly; leaving it out raises
        ''' no error and simply keeps the default.
        ''' </summary>
        Dim NoTransaction As Boolean
    End Structure

#End Region

#Region "State & Country Updates Statements (for lookup tables)"
    ''' <summary>
    ''' Every statement only updates an existing row matched by Abbreviation, so a missing
    ''' abbreviation changes nothing and no row is ever inserted. Each statement touches a different
    ''' row, so their order does not matter.
    ''' </summary>
    Private Function GetStateCountryUpdateStatements()
        ' The statements are joined with semicolons into one batch, so any new statement needs its
        ' own trailing "; " to stay separate.
        Return _
            "UPDATE States SET Entry = 'ALABAMA', Code = 1 Where Abbreviation = 'AL'; " +
            "UPDATE States SET Entry = 'ALASKA', Code = 2 Where Abbreviation = 'AK'; " +
            "UPDATE States SET Entry = 'ARIZONA', Code = 3 Where Abbreviation = 'AZ'; " +
            "UPDATE States SET Entry = 'ARKANAS', Code = 4 Where Abbreviation = 'AR'; " +
            "UPDATE States SET Entry = 'CALIFOR', Code = 5 Where Abbreviation = 'CA'; " +
            "UPDATE States SET Entry = 'COLORAD', Code = 6 Where Abbreviation = 'CO'; " +
            "UPDATE States SET Entry = 'CONNECT', Code = 7 Where Abbreviation = 'CT'; " +
            "UPDATE States SET Entry = 'DISTRIC', Code = 9 Where Abbreviation = 'DC'; " +
            "UPDATE States SET Entry = 'DELAWAR', Code = 8 Where Abbreviation = 'DE'; " +
            "UPDATE States SET Entry = 'FLORIDA', Code = 10 Where Abbreviation = 'FL'; " +
            "UPDATE States SET Entry = 'GEORGIA', Code = 11 Where Abbreviation = 'GA'; " +
            "UPDATE States SET Entry = 'HAWAII', Code = 12 Where Abbreviation = 'HI'; " +
            "UPDATE States SET Entry = 'IDAHO', Code = 13 Where Abbreviation = 'ID'; " +
            "UPDATE States SET Entry = 'ILLINOI', Code = 14 Where Abbreviation = 'IL'; " +
            "UPDATE States SET Entry = 'INDIANA', Code = 15 Where Abbreviation = 'IN'; " +
            "UPDATE States SET Entry = 'IOWA', Code = 16 Where Abbreviation = 'IA'; " +
            "UPDATE States SET Entry = 'KANSAS', Code = 17 Where Abbreviation = 'KS'; " +
            "UPDATE States SET Entry = 'KENTUCK', Code = 18 Where Abbreviation = 'KY'; " +
            "UPDATE States SET Entry = 'LOUISIA', Code = 19 Where Abbreviation = 'LA'; " +
            "UPDATE States SET Entry = 'MAINE', Code = 20 Where Abbreviation = 'ME'; " +
            "UPDATE States SET Entry = 'MARYLAN', Code = 21 Where Abbreviation = 'MD'; " +
            "UPDATE States SET Entry = 'MASSACH', Code = 22 Where Abbreviation = 'MA'; " +
            "UPDATE States SET Entry = 'MICHIGA', Code = 23 Where Abbreviation = 'MI'; " +
            "UPDATE States SET Entry = 'MINNESO', Code = 24 Where Abbreviation = 'MN'; " +
            "UPDATE States SET Entry = 'MISSISS', Code = 25 Where Abbreviation = 'MS'; " +
            "UPDATE States SET Entry = 'MISSOUR', Code = 26 Where Abbreviation = 'MO'; " +
            "UPDATE States SET Entry = 'MONTANA', Code = 27 Where Abbreviation = 'MT'; " +
            "UPDATE States SET Entry = 'NEBRASK', Code = 28 Where Abbreviation = 'NE'; " +
            "UPDATE States SET Entry = 'NEVADA', Code = 29 Where Abbreviation = 'NV'; " +
            "UPDATE States SET Entry = 'NEW HAM', Code = 30 Where Abbreviation = 'NH'; " +
            "UPDATE States SET Entry = 'NEW JER', Code = 31 Where Abbreviation = 'NJ'; " +
            "UPDATE States SET Entry = 'NEW MEX', Code = 32 Where Abbreviation = 'NM'; " +
            "UPDATE States SET Entry = 'NEW YOR', Code = 33 Where Abbreviation = 'NY'; " +
            "UPDATE States SET Entry = 'N CAROL', Code = 34 Where Abbreviation = 'NC'; " +
            "UPDATE States SET Entry = 'N DAKOT', Code = 35 Where Abbreviation = 'ND'; " +
            "UPDATE States SET Entry = 'OHIO', Code = 36 Where Abbreviation = 'OH'; " +
            "UPDATE States SET Entry = 'OKLAHOM', Code = 37 Where Abbreviation = 'OK'; " +
            "UPDATE States SET Entry = 'OREGON', Code = 38 Where Abbreviation = 'OR'; " +
            "UPDATE States SET Entry = 'PENNSYL', Code = 39 Where Abbreviation = 'PA'; " +
            "UPDATE States SET Entry = 'RHODE I', Code = 40 Where Abbreviation = 'RI'; " +
            "UPDATE States SET Entry = 'S CAROL', Code = 41 Where Abbreviation = 'SC'; " +
            "UPDATE States SET Entry = 'S DAKOT', Code = 42 Where Abbreviation = 'SD'; " +
            "UPDATE States SET Entry = 'TENNESS', Code = 43 Where Abbreviation = 'TN'; " +
            "UPDATE States SET Entry = 'TEXAS', Code = 44 Where Abbreviation = 'TX'; " +
            "UPDATE States SET Entry = 'UTAH', Code = 45 Where Abbreviation = 'UT'; " +
            "UPDATE States SET Entry = 'VERMONT', Code = 46 Where Abbreviation = 'VT'; " +
            "UPDATE States SET Entry = 'VIRGINI', Code = 47 Where Abbreviation = 'VA'; " +
            "UPDATE States SET Entry = 'WASHING', Code = 48 Where Abbreviation = 'WA'; " +
            "UPDATE States SET Entry = 'W VIRGI', Code = 49 Where Abbreviation = 'WV'; " +
            "UPDATE States SET Entry = 'WISCONS', Code = 50 Where Abbreviation = 'WI'; " +
            "UPDATE States SET Entry = 'WYOMING', Code = 51 Where Abbreviation = 'WY'; "


    End Function

#End Region

#Region "Auto Torrens - Land Module"
#Region "Auto Torrens Tables"
    ''' <summary>
    ''' Returns a single batch that creates three tables. It has no existence checks, so running it
    ''' again against a database that already has these tables raises an error.
    ''' </summary>
    Private Function GetTablesForAutoTorrens() As String
        ' Starts as Nothing and receives the whole text in the single assignment below. In each
        ' resulting table the first column is IDENTITY(1,1), so the first inserted row gets 1, the
        ' next 2, and so on, and that same column is the clustered primary key.
        ' TorrensCertificates.Status is set to 1 when an INSERT leaves it out. No foreign keys are
        ' declared, so the database does not check that TorrensMemorials.CertificateID or the
        ' TorrensTransfers ID columns point at an existing certificate. Legal and RunningFavor use
        ' the text type, which SQL Server cannot compare with = or sort on.
        Dim SQL As String



        ' Each fragment must start with a space or follow a comma, or neighbouring tokens run
        ' together when concatenated. The three CREATE TABLE statements are separated only by
        ' whitespace, which T-SQL accepts within one batch.
        SQL = "CREATE TABLE [TorrensCertificates](" & _
            " [CertificateID] [int] IDENTITY(1,1) NOT NULL," & _
            " [DeedDocID] [int] NULL," & _
            "[CertificateNumber] [varchar](50) NULL," & _
            " [CertificateDate] [datetime] NOT NULL," & _
            "[CertificateType] [int] NULL," & _
            " [Owner] [varchar](250) NULL," & _
            " [OwnerAddress] [varchar](150) NULL," & _
            " [OwnerCity] [varchar](50) NULL," & _
            " [OwnerCounty] [varchar](50) NULL," & _
            " [OwnerState] [int] NULL," & _
            " [OwnerType] [varchar](50) NULL," & _
            " [ConsiderationType] [varchar](150) NULL," & _
            " [Consideration] [decimal](18, 2) NULL," & _
            " [Legal] [text] NULL," & _
            " [Status] [int] NOT NULL CONSTRAINT [DF_TorrensCertificates_Status]  DEFAULT ((1))," & _
            " [CancelledDate] [datetime] NULL," & _
            " [CancelledByUser] [int] NULL," & _
            " [CancelledByCertifcateID] [int] NULL," & _
             " CONSTRAINT [PK_TorrensCertificates] PRIMARY KEY CLUSTERED " & _
            " ([CertificateID] ASC))" & _
            " CREATE TABLE [TorrensMemorials](" & _
            " [MemorialID] [int] IDENTITY(1,1) NOT NULL," & _
            " [CertificateID] [int] NOT NULL," & _
            " [DocumentID] [int] NOT NULL," & _
            " [DocumentNumber] [varchar](50) NULL," & _
            " [InstrumentType] [varchar](50) NULL," & _
            " [RecordDateTime] [datetime] NULL," & _
            " [DocumentDate] [datetime] NULL," & _
            " [Consideration] [decimal](18, 2) NULL," & _
            " [RunningFavor] [text] NULL," & _
            " [Signature] [varchar](150) NULL," & _
            " [SortOrder] [int] NULL," & _
             " CONSTRAINT [PK_TorrensMemorials] PRIMARY KEY CLUSTERED " & _
            " ([MemorialID] ASC))" & _
            "  CREATE TABLE [TorrensTransfers](" & _
            " [TransferID] [int] IDENTITY(1,1) NOT NULL," & _
            " [TransferFromID] [int] NULL," & _
            " [TransferToID] [int] NULL," & _
            " [TransferredFromCertificateNumber] [varchar](150) NULL," & _
            " [TransferDate] [datetime] NULL," & _
            " CONSTRAINT [PK_TorrensTransfers] PRIMARY KEY CLUSTERED " & _
            " ([TransferID] ASC))" & _
            " "
        ' Only the text is returned. This function opens no connection and executes nothing, so
        ' the caller decides when, and under which transaction, the batch runs. The last fragment
        ' adds a trailing space, which SQL Server ignores. Each call builds the same string again
        ' from literals, so the result does not depend on any state of the class.
        Return SQL
    
    End Function
#End Region
#End Region

End Class
