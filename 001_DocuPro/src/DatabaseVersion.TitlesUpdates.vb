' Supplies one batch of schema changes for a SQL Server database as a list of DataCommand records,
' each pairing a readable description with a T-SQL statement and a version number.
' GetTitlesUpdates builds the batch in a fixed order: the Titles table first, then TitleLiens,
' then six code-lookup tables, and last a new column on the existing Documents table. Every entry
' is stamped with the same version, 266, so the nine statements form one version step. The
' function only builds the list: it opens no connection and runs none of the SQL, so whatever
' receives the list decides how and when the statements execute.
Partial Public Class DatabaseVersion

    ''' <summary>
    ''' Builds a new list on each call, in the order the entries are added. None of the statements
    ''' checks whether its object already exists, so each CREATE TABLE expects its table to be
    ''' absent, and the final ALTER expects Documents to exist without an AutoIndexed column.
    ''' </summary>
    Private Function GetTitlesUpdates() As List(Of DataCommand)
        Dim results As New List(Of DataCommand)

        ' One variable serves every entry, and a New DataCommand is assigned before each one so
        ' that each added entry carries its own Description, SQL and Version.
        Dim newDatabaseUpdate As DataCommand
        Dim newVersion As Integer

        ' Set once and copied onto all nine entries, so changing this value moves the whole batch
        ' to a different version together.
        newVersion = 266
        newDatabaseUpdate = New DataCommand
        newDatabaseUpdate.Description = "Create Titles table"
        ' ID is an IDENTITY(1,1) clustered primary key, so the first inserted row gets ID 1, the
        ' next 2, and so on. Every other column is nullable, so a row can be inserted with only
        ' the columns a caller has. Several code columns match the width of a lookup Code created
        ' below: Make1 and Make2 at varchar(5) like TitleMakes.Code, and OdometerFlag at
        ' varchar(2) like TitleOdometerFlags.Code. No foreign key is declared, so the database
        ' does not enforce those links.
        newDatabaseUpdate.SQL = "CREATE TABLE [Titles] (" &
              "[ID] [int] IDENTITY(1,1) NOT NULL, " &
              "[Number] [varchar](20) NULL, " &
              "[TypeCode] [char](1) NULL, " &
              "[IssueDate] [datetime] NULL, " &
              "[Color1] [varchar](3) NULL, " &
              "[Color2] [varchar](3) NULL, " &
              "[Make1] [varchar](5) NULL, " &
              "[Make2] [varchar](5) NULL, " &
              "[Year] [int] NULL, " &
              "[Body] [varchar](5) NULL, " &
              "[Model] [varchar](5) NULL, " &
              "[VIN] [varchar](20) NULL, " &
              "[IsNew] [bit] NULL, " &
              "[FactoryPrice] [money] NULL, " &
              "[PurchaseDate] [datetime] NULL, " &
              "[State] [varchar](2) NULL, " &
              "[Country] [varchar](8) NULL, " &
              "[OwnerName] [varchar](40) NULL, " &
              "[OwnerName2] [varchar](40) NULL, " &
              "[OwnerAddress1] [varchar](40) NULL, " &
              "[OwnerAddress2] [varchar](40) NULL, " &
              "[OwnerCity] [varchar](20) NULL, " &
              "[OwnerState] [varchar](2) NULL, " &
              "[OwnerZip] [varchar](10) NULL, " &
              "[SellerName] [varchar](40) NULL, " &
              "[SellerAddress1] [varchar](40) NULL, " &
              "[SellerAddress2] [varchar](40) NULL, " &
              "[SellerCity] [varchar](20) NULL, " &
              "[SellerState] [varchar](2) NULL, " &
              "[SellerZip] [varchar](10) NULL, " &
              "[PriorTitleNumber] [varchar](20) NULL, " &
              "[OdometerRead] [int] NULL, " &
              "[OdometerFlag] [varchar](2) NULL, " &
              "[DamageDisclose] [bit] NULL, " &
              "[SalesTaxNumber] [varchar](10) NULL, " &
              "[Fee] [money] NULL, " &
              "[Branded] [varchar](30) NULL, " &
              "[VinInspect] [bit] NULL, " &
              "[JTWROS] [bit] NULL, " &
              "[Notes1] [varchar](35) NULL, " &
              "[Notes2] [varchar](35) NULL, " &
              "[Notes3] [varchar](35) NULL, " &
              "[Released] [bit] NULL, " &
              "[ReleasedDateTime] [datetime] NULL, " &
              "[Weight] [int] NULL, " &
              "[Cancelled] [bit] NULL, " &
              "[CancelledDateTime] [datetime] NULL, " &
              "[CancelledDescription] [varchar](30) NULL, " &
              "[EnteredDateTime] [datetime] NULL, " &
              "[Paid] [bit] NULL, " &
              "[PaidDateTime] [datetime] NULL, " &
              "[PaidBy] [int] NULL, " &
              "[RefundFlag] [varchar](12) NULL, " &
              "[ReceiptID] [int] NULL, " &
              "[DuplicateNumber] [varchar](20) NULL, " &
              "[InLieuOfNumber] [varchar](20) NULL, " &
              "[Trust1] [varchar](30) NULL, " &
              "[Trust2] [varchar](30) NULL, " &
              "[Trust3] [varchar](30) NULL, " &
              "[Trust4] [varchar](30) NULL, " &
              "[BrandAlpha] [varchar](1) NULL, " &
              "[BrandCode] [int] NULL, " &
              "[Comments1] [varchar](30) NULL, " &
              "[Comments2] [varchar](30) NULL, " &
              "[Comments3] [varchar](30) NULL, " &
              "[GUIComments] [varchar](max) NULL, " &
              "[DocID] [int] NULL, " &
              "[ReturnToName] [varchar](40) NULL, " &
              "[ReturnToAddress1] [varchar](40) NULL, " &
              "[ReturnToAddress2] [varchar](40) NULL, " &
              "[ReturnToAddress3] [varchar](40) NULL, " &
              "[ReturnToCity] [varchar](30) NULL, " &
              "[ReturnToState] [varchar](2) NULL, " &
              "[ReturnToZip] [varchar](10) NULL, " &
              "[ReturnToPhone] [varchar](22) NULL, " &
              "[ReturnedByMail] [bit] NULL, " &
              "[ReturnedInPerson] [bit] NULL, " &
              "[VesselType] [varchar](1) NULL, " &
              "[HullType] [varchar](1) NULL, " &
              "[PropType] [varchar](1) NULL, " &
              "[EngineType] [varchar](1) NULL, " &
              "[PhoneNumber] [varchar](22) NULL, " &
              "CONSTRAINT [PK_Titles] PRIMARY KEY CLUSTERED " &
              "([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" &
              ") ON [PRIMARY];"
        newDatabaseUpdate.Version = newVersion
        results.Add(newDatabaseUpdate)

        newDatabaseUpdate = New DataCommand
        newDatabaseUpdate.Description = "Create TitleLiens table"
        ' TitleID is the only column besides ID that is NOT NULL, so every lien row must carry a
        ' title ID. It has no unique constraint, so several lien rows can share one TitleID. No
        ' constraint ties it to Titles.ID, so the value is not checked against existing titles.
        newDatabaseUpdate.SQL = "CREATE TABLE [TitleLiens] (" &
              "[ID] [int] IDENTITY(1,1) NOT NULL, " &
              "[TitleID] [int] NOT NULL, " &
              "[Number] [varchar](40) NULL, " &
              "[Line1] [varchar](40) NULL, " &
              "[Line2] [varchar](40) NULL, " &
              "[Line3] [varchar](40) NULL, " &
              "[Line4] [varchar](40) NULL, " &
              "[Released] [bit] NULL, " &
              "[ReleaseDateTime] [datetime] NULL, " &
              "[Notes] [varchar](80) NULL, " &
              "[DocID] [int] NULL, " &
              "CONSTRAINT [PK_TitleLiens] PRIMARY KEY CLUSTERED " &
              "([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" &
              ") ON [PRIMARY];"
        newDatabaseUpdate.Version = newVersion
        results.Add(newDatabaseUpdate)

        ' The six lookup tables from here on share one shape: an IDENTITY ID primary key, a short
        ' Code, a display Name and an Active bit. Code is not unique, so duplicate codes can be
        ' inserted, and Active is nullable, so a row can hold NULL as well as 0 or 1.
        newDatabaseUpdate = New DataCommand
        newDatabaseUpdate.Description = "Create TitleBodyTypes table"
        ' TitleBodyTypes is the only lookup table with an extra column, UseVINCheck. Its Code
        ' width of varchar(5) matches Titles.Body.
        newDatabaseUpdate.SQL = "CREATE TABLE [TitleBodyTypes] (" &
              "[ID] [int] IDENTITY(1,1) NOT NULL, " &
              "[Code] [varchar](5) NULL, " &
              "[Name] [varchar](30) NULL, " &
              "[Active] [bit] NULL, " &
              "[UseVINCheck] [bit] NULL, " &
              "CONSTRAINT [PK_TitleBodyTypes] PRIMARY KEY CLUSTERED " &
              "([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" &
              ") ON [PRIMARY];"
        newDatabaseUpdate.Version = newVersion
        results.Add(newDatabaseUpdate)

        newDatabaseUpdate = New DataCommand
        newDatabaseUpdate.Description = "Create TitleBrands table"
        ' Alpha is varchar(1) and Code is int, the same types as Titles.BrandAlpha and
        ' Titles.BrandCode, so a brand is identified by the pair of values rather than by one
        ' code.
        newDatabaseUpdate.SQL = "CREATE TABLE [TitleBrands] (" &
              "[ID] [int] IDENTITY(1,1) NOT NULL, " &
              "[Alpha] [varchar](1) NULL, " &
              "[Code] [int] NULL, " &
              "[Name] [varchar](30) NULL, " &
              "[Active] [bit] NULL, " &
              "CONSTRAINT [PK_TitleBrands] PRIMARY KEY CLUSTERED " &
              "([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS= ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" &
              ") ON [PRIMARY];"
        newDatabaseUpdate.Version = newVersion
        results.Add(newDatabaseUpdate)

        newDatabaseUpdate = New DataCommand
        newDatabaseUpdate.Description = "Create TitleColors table"
        ' TitleColors.Code is varchar(5), while Titles.Color1 and Color2 are varchar(3). A four-
        ' or five-character color code therefore fits in this table but not in a title row.
        newDatabaseUpdate.SQL = "CREATE TABLE [TitleColors] (" &
            "[ID] [int] IDENTITY(1,1) NOT NULL, " &
            "[Code] [varchar](5) NULL, " &
            "[Name] [varchar](30) NULL, " &
            "[Active] [bit] NULL, " &
            "CONSTRAINT [PK_TitleColors] PRIMARY KEY CLUSTERED " &
            "([ID] ASC) WITH (PAD_INDEX= OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS= ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" &
            ") ON [PRIMARY];"
        newDatabaseUpdate.Version = newVersion
        results.Add(newDatabaseUpdate)

        newDatabaseUpdate = New DataCommand
        newDatabaseUpdate.Description = "Create TitleMakes table"
        newDatabaseUpdate.SQL = "CREATE TABLE [TitleMakes] (" &
            "[ID] [int] IDENTITY(1,1) NOT NULL, " &
            "[Code] [varchar](5) NULL, " &
            "[Name] [varchar](30) NULL, " &
            "[Active] [bit] NULL, " &
            "CONSTRAINT [PK_TitleMakes] PRIMARY KEY CLUSTERED " &
            "([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" &
            ") ON [PRIMARY];"
        newDatabaseUpdate.Version = newVersion
        results.Add(newDatabaseUpdate)

        newDatabaseUpdate = New DataCommand
        newDatabaseUpdate.Description = "Create TitleModels table"
        ' Code is varchar(5), the same as Titles.Model. Name is varchar(40), wider than the 30
        ' characters the other lookup names allow.
        newDatabaseUpdate.SQL = "CREATE TABLE [TitleModels] (" &
            "[ID] [int] IDENTITY(1,1) NOT NULL, " &
            "[Code] [varchar](5) NULL, " &
            "[Name] [varchar](40) NULL, " &
            "[Active] [bit] NULL, " &
            "CONSTRAINT [PK_TitleModels] PRIMARY KEY CLUSTERED " &
            "([ID] ASC) WITH (PAD_INDEX= OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" &
            ") ON [PRIMARY];"
        newDatabaseUpdate.Version = newVersion
        results.Add(newDatabaseUpdate)

        newDatabaseUpdate = New DataCommand
        newDatabaseUpdate.Description = "Create TitleOdometerFlags table"
        ' Code here is varchar(2) rather than the varchar(5) used by most lookup tables, matching
        ' the two-character Titles.OdometerFlag.
        newDatabaseUpdate.SQL = "CREATE TABLE [TitleOdometerFlags] (" &
            "[ID] [int] IDENTITY(1,1) NOT NULL, " &
            "[Code] [varchar](2) NULL, " &
            "[Name] [varchar](30) NULL, " &
            "[Active] [bit] NULL, " &
            "CONSTRAINT [PK_TitleOdometerFlags] PRIMARY KEY CLUSTERED " &
            "([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" &
            ") ON [PRIMARY];"
        newDatabaseUpdate.Version = newVersion
        results.Add(newDatabaseUpdate)

        newDatabaseUpdate = New DataCommand
        ' The only change to a table that already holds data, and it comes last in the batch.
        newDatabaseUpdate.Description = "Add Auto Index Flag on Documents"
        ' The column is nullable with no default, so rows already in Documents get NULL in
        ' AutoIndexed rather than 0. The statement raises an error if the column already exists.
        newDatabaseUpdate.SQL = "ALTER TABLE Documents ADD AutoIndexed BIT NULL;"
        newDatabaseUpdate.Version = newVersion
        results.Add(newDatabaseUpdate)

        ' Returns all nine entries in insertion order, all tagged with the same version and none
        ' of them executed.
        Return results
    End Function

End Class
