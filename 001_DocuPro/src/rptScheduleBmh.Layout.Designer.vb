Partial Class rptScheduleBmh
    Inherits DataDynamics.ActiveReports.ActiveReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptScheduleBmh))
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.Label17 = New DataDynamics.ActiveReports.Label
        Me.Shape2 = New DataDynamics.ActiveReports.Shape
        Me.Label18 = New DataDynamics.ActiveReports.Label
        Me.Shape3 = New DataDynamics.ActiveReports.Shape
        Me.Label16 = New DataDynamics.ActiveReports.Label
        Me.Shape1 = New DataDynamics.ActiveReports.Shape
        Me.Label19 = New DataDynamics.ActiveReports.Label
        Me.Label20 = New DataDynamics.ActiveReports.Label
        Me.txtCode = New DataDynamics.ActiveReports.TextBox
        Me.Label21 = New DataDynamics.ActiveReports.Label
        Me.Label22 = New DataDynamics.ActiveReports.Label
        Me.Label23 = New DataDynamics.ActiveReports.Label
        Me.Label24 = New DataDynamics.ActiveReports.Label
        Me.Label25 = New DataDynamics.ActiveReports.Label
        Me.Label26 = New DataDynamics.ActiveReports.Label
        Me.Label27 = New DataDynamics.ActiveReports.Label
        Me.Label28 = New DataDynamics.ActiveReports.Label
        Me.Label29 = New DataDynamics.ActiveReports.Label
        Me.Label30 = New DataDynamics.ActiveReports.Label
        Me.Label31 = New DataDynamics.ActiveReports.Label
        Me.Label32 = New DataDynamics.ActiveReports.Label
        Me.Label33 = New DataDynamics.ActiveReports.Label
        Me.Label35 = New DataDynamics.ActiveReports.Label
        Me.Label36 = New DataDynamics.ActiveReports.Label
        Me.Label37 = New DataDynamics.ActiveReports.Label
        Me.Label38 = New DataDynamics.ActiveReports.Label
        Me.Label39 = New DataDynamics.ActiveReports.Label
        Me.Label40 = New DataDynamics.ActiveReports.Label
        Me.Line5 = New DataDynamics.ActiveReports.Line
        Me.Line6 = New DataDynamics.ActiveReports.Line
        Me.Line7 = New DataDynamics.ActiveReports.Line
        Me.Line8 = New DataDynamics.ActiveReports.Line
        Me.Label9 = New DataDynamics.ActiveReports.Label
        Me.Label10 = New DataDynamics.ActiveReports.Label
        Me.Label11 = New DataDynamics.ActiveReports.Label
        Me.Label12 = New DataDynamics.ActiveReports.Label
        Me.Label13 = New DataDynamics.ActiveReports.Label
        Me.Line9 = New DataDynamics.ActiveReports.Line
        Me.Label14 = New DataDynamics.ActiveReports.Label
        Me.Line10 = New DataDynamics.ActiveReports.Line
        Me.Label15 = New DataDynamics.ActiveReports.Label
        Me.txtDate = New DataDynamics.ActiveReports.TextBox
        Me.txtConsideration = New DataDynamics.ActiveReports.TextBox
        Me.txtDocNumber = New DataDynamics.ActiveReports.TextBox
        Me.Shape4 = New DataDynamics.ActiveReports.Shape
        Me.Shape5 = New DataDynamics.ActiveReports.Shape
        Me.Shape6 = New DataDynamics.ActiveReports.Shape
        Me.Shape7 = New DataDynamics.ActiveReports.Shape
        Me.Shape8 = New DataDynamics.ActiveReports.Shape
        Me.Shape9 = New DataDynamics.ActiveReports.Shape
        Me.Shape10 = New DataDynamics.ActiveReports.Shape
        Me.Shape11 = New DataDynamics.ActiveReports.Shape
        Me.Shape12 = New DataDynamics.ActiveReports.Shape
        Me.Shape13 = New DataDynamics.ActiveReports.Shape
        Me.Shape14 = New DataDynamics.ActiveReports.Shape
        Me.Shape15 = New DataDynamics.ActiveReports.Shape
        Me.Shape16 = New DataDynamics.ActiveReports.Shape
        Me.Shape17 = New DataDynamics.ActiveReports.Shape
        Me.Shape18 = New DataDynamics.ActiveReports.Shape
        Me.Shape20 = New DataDynamics.ActiveReports.Shape
        Me.Shape21 = New DataDynamics.ActiveReports.Shape
        Me.Shape22 = New DataDynamics.ActiveReports.Shape
        Me.Shape23 = New DataDynamics.ActiveReports.Shape
        Me.Shape24 = New DataDynamics.ActiveReports.Shape
        Me.Shape25 = New DataDynamics.ActiveReports.Shape
        Me.Label34 = New DataDynamics.ActiveReports.Label
        Me.Line11 = New DataDynamics.ActiveReports.Line
        Me.Line12 = New DataDynamics.ActiveReports.Line
        Me.Line13 = New DataDynamics.ActiveReports.Line
        Me.Line14 = New DataDynamics.ActiveReports.Line
        Me.Line15 = New DataDynamics.ActiveReports.Line
        Me.Line16 = New DataDynamics.ActiveReports.Line
        Me.Line17 = New DataDynamics.ActiveReports.Line
        Me.Line18 = New DataDynamics.ActiveReports.Line
        Me.Line19 = New DataDynamics.ActiveReports.Line
        Me.Line20 = New DataDynamics.ActiveReports.Line
        Me.Line21 = New DataDynamics.ActiveReports.Line
        Me.Line22 = New DataDynamics.ActiveReports.Line
        Me.Line23 = New DataDynamics.ActiveReports.Line
        Me.Line24 = New DataDynamics.ActiveReports.Line
        Me.Line25 = New DataDynamics.ActiveReports.Line
        Me.Line26 = New DataDynamics.ActiveReports.Line
        Me.Line27 = New DataDynamics.ActiveReports.Line
        Me.Line28 = New DataDynamics.ActiveReports.Line
        Me.Line29 = New DataDynamics.ActiveReports.Line
        Me.Line30 = New DataDynamics.ActiveReports.Line
        Me.Line31 = New DataDynamics.ActiveReports.Line
        Me.Line32 = New DataDynamics.ActiveReports.Line
        Me.Line33 = New DataDynamics.ActiveReports.Line
        Me.Line34 = New DataDynamics.ActiveReports.Line
        Me.Line35 = New DataDynamics.ActiveReports.Line
        Me.Label41 = New DataDynamics.ActiveReports.Label
        Me.Label42 = New DataDynamics.ActiveReports.Label
        Me.Label43 = New DataDynamics.ActiveReports.Label
        Me.Label44 = New DataDynamics.ActiveReports.Label
        Me.Label45 = New DataDynamics.ActiveReports.Label
        Me.Label46 = New DataDynamics.ActiveReports.Label
        Me.Label47 = New DataDynamics.ActiveReports.Label
        Me.Label48 = New DataDynamics.ActiveReports.Label
        Me.Label49 = New DataDynamics.ActiveReports.Label
        Me.Label50 = New DataDynamics.ActiveReports.Label
        Me.Label51 = New DataDynamics.ActiveReports.Label
        Me.Label52 = New DataDynamics.ActiveReports.Label
        Me.Label53 = New DataDynamics.ActiveReports.Label
        Me.Label54 = New DataDynamics.ActiveReports.Label
        Me.Label55 = New DataDynamics.ActiveReports.Label
        Me.Label56 = New DataDynamics.ActiveReports.Label
        Me.Label57 = New DataDynamics.ActiveReports.Label
        Me.Label58 = New DataDynamics.ActiveReports.Label
        Me.Label59 = New DataDynamics.ActiveReports.Label
        Me.Label60 = New DataDynamics.ActiveReports.Label
        Me.Label61 = New DataDynamics.ActiveReports.Label
        Me.Label62 = New DataDynamics.ActiveReports.Label
        Me.Label63 = New DataDynamics.ActiveReports.Label
        Me.Label64 = New DataDynamics.ActiveReports.Label
        Me.Label65 = New DataDynamics.ActiveReports.Label
        Me.Label66 = New DataDynamics.ActiveReports.Label
        Me.Label67 = New DataDynamics.ActiveReports.Label
        Me.Label68 = New DataDynamics.ActiveReports.Label
        Me.Label69 = New DataDynamics.ActiveReports.Label
        Me.Label70 = New DataDynamics.ActiveReports.Label
        Me.Label71 = New DataDynamics.ActiveReports.Label
        Me.Label73 = New DataDynamics.ActiveReports.Label
        Me.Label74 = New DataDynamics.ActiveReports.Label
        Me.Label75 = New DataDynamics.ActiveReports.Label
        Me.Label76 = New DataDynamics.ActiveReports.Label
        Me.Label77 = New DataDynamics.ActiveReports.Label
        Me.Label78 = New DataDynamics.ActiveReports.Label
        Me.Label79 = New DataDynamics.ActiveReports.Label
        Me.Label80 = New DataDynamics.ActiveReports.Label
        Me.Label81 = New DataDynamics.ActiveReports.Label
        Me.Label82 = New DataDynamics.ActiveReports.Label
        Me.Line36 = New DataDynamics.ActiveReports.Line
        Me.Line37 = New DataDynamics.ActiveReports.Line
        Me.Line38 = New DataDynamics.ActiveReports.Line
        Me.Line39 = New DataDynamics.ActiveReports.Line
        Me.Line40 = New DataDynamics.ActiveReports.Line
        Me.Line41 = New DataDynamics.ActiveReports.Line
        Me.Line42 = New DataDynamics.ActiveReports.Line
        Me.Line43 = New DataDynamics.ActiveReports.Line
        Me.Line44 = New DataDynamics.ActiveReports.Line
        Me.Line45 = New DataDynamics.ActiveReports.Line
        Me.Line46 = New DataDynamics.ActiveReports.Line
        Me.Line47 = New DataDynamics.ActiveReports.Line
        Me.Line48 = New DataDynamics.ActiveReports.Line
        Me.Line49 = New DataDynamics.ActiveReports.Line
        Me.Line50 = New DataDynamics.ActiveReports.Line
        Me.Line51 = New DataDynamics.ActiveReports.Line
        Me.Label83 = New DataDynamics.ActiveReports.Label
        Me.Label85 = New DataDynamics.ActiveReports.Label
        Me.Label86 = New DataDynamics.ActiveReports.Label
        Me.Label87 = New DataDynamics.ActiveReports.Label
        Me.Label88 = New DataDynamics.ActiveReports.Label
        Me.Label89 = New DataDynamics.ActiveReports.Label
        Me.Label90 = New DataDynamics.ActiveReports.Label
        Me.Label91 = New DataDynamics.ActiveReports.Label
        Me.Label92 = New DataDynamics.ActiveReports.Label
        Me.Label93 = New DataDynamics.ActiveReports.Label
        Me.Label94 = New DataDynamics.ActiveReports.Label
        Me.Label95 = New DataDynamics.ActiveReports.Label
        Me.Label96 = New DataDynamics.ActiveReports.Label
        Me.Label97 = New DataDynamics.ActiveReports.Label
        Me.Label98 = New DataDynamics.ActiveReports.Label
        Me.Label99 = New DataDynamics.ActiveReports.Label
        Me.Label100 = New DataDynamics.ActiveReports.Label
        Me.Label101 = New DataDynamics.ActiveReports.Label
        Me.Label102 = New DataDynamics.ActiveReports.Label
        Me.Label103 = New DataDynamics.ActiveReports.Label
        Me.Label104 = New DataDynamics.ActiveReports.Label
        Me.Label105 = New DataDynamics.ActiveReports.Label
        Me.Label106 = New DataDynamics.ActiveReports.Label
        Me.Label107 = New DataDynamics.ActiveReports.Label
        Me.Label108 = New DataDynamics.ActiveReports.Label
        Me.Label109 = New DataDynamics.ActiveReports.Label
        Me.Label110 = New DataDynamics.ActiveReports.Label
        Me.Label111 = New DataDynamics.ActiveReports.Label
        Me.Label112 = New DataDynamics.ActiveReports.Label
        Me.Label113 = New DataDynamics.ActiveReports.Label
        Me.Label114 = New DataDynamics.ActiveReports.Label
        Me.Label115 = New DataDynamics.ActiveReports.Label
        Me.Label116 = New DataDynamics.ActiveReports.Label
        Me.Label117 = New DataDynamics.ActiveReports.Label
        Me.Label118 = New DataDynamics.ActiveReports.Label
        Me.Label119 = New DataDynamics.ActiveReports.Label
        Me.Label120 = New DataDynamics.ActiveReports.Label
        Me.Label121 = New DataDynamics.ActiveReports.Label
        Me.Label122 = New DataDynamics.ActiveReports.Label
        Me.Label123 = New DataDynamics.ActiveReports.Label
        Me.Label124 = New DataDynamics.ActiveReports.Label
        Me.Label125 = New DataDynamics.ActiveReports.Label
        Me.Label126 = New DataDynamics.ActiveReports.Label
        Me.Label127 = New DataDynamics.ActiveReports.Label
        Me.Label128 = New DataDynamics.ActiveReports.Label
        Me.Label129 = New DataDynamics.ActiveReports.Label
        Me.Label130 = New DataDynamics.ActiveReports.Label
        Me.Label131 = New DataDynamics.ActiveReports.Label
        Me.Label132 = New DataDynamics.ActiveReports.Label
        Me.Label133 = New DataDynamics.ActiveReports.Label
        Me.Label134 = New DataDynamics.ActiveReports.Label
        Me.Label72 = New DataDynamics.ActiveReports.Label
        Me.Label84 = New DataDynamics.ActiveReports.Label
        Me.Label135 = New DataDynamics.ActiveReports.Label
        Me.Label136 = New DataDynamics.ActiveReports.Label
        Me.Label137 = New DataDynamics.ActiveReports.Label
        Me.Label138 = New DataDynamics.ActiveReports.Label
        Me.Label139 = New DataDynamics.ActiveReports.Label
        Me.Label140 = New DataDynamics.ActiveReports.Label
        Me.Label141 = New DataDynamics.ActiveReports.Label
        Me.Label142 = New DataDynamics.ActiveReports.Label
        Me.Label143 = New DataDynamics.ActiveReports.Label
        Me.Label144 = New DataDynamics.ActiveReports.Label
        Me.Label145 = New DataDynamics.ActiveReports.Label
        Me.Label146 = New DataDynamics.ActiveReports.Label
        Me.Label147 = New DataDynamics.ActiveReports.Label
        Me.Label148 = New DataDynamics.ActiveReports.Label
        Me.Label149 = New DataDynamics.ActiveReports.Label
        Me.Label150 = New DataDynamics.ActiveReports.Label
        Me.Label151 = New DataDynamics.ActiveReports.Label
        Me.Label152 = New DataDynamics.ActiveReports.Label
        Me.Label153 = New DataDynamics.ActiveReports.Label
        Me.Label154 = New DataDynamics.ActiveReports.Label
        Me.Label155 = New DataDynamics.ActiveReports.Label
        Me.Label156 = New DataDynamics.ActiveReports.Label
        Me.Label157 = New DataDynamics.ActiveReports.Label
        Me.txtLegal1 = New DataDynamics.ActiveReports.TextBox
        Me.txtLegal2 = New DataDynamics.ActiveReports.TextBox
        Me.txtLegal3 = New DataDynamics.ActiveReports.TextBox
        Me.lblAttached = New DataDynamics.ActiveReports.Label
        Me.txtDocID = New DataDynamics.ActiveReports.TextBox
        Me.txtLegal4 = New DataDynamics.ActiveReports.TextBox
        Me.txtCounty = New DataDynamics.ActiveReports.TextBox
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.Label5 = New DataDynamics.ActiveReports.Label
        Me.Label6 = New DataDynamics.ActiveReports.Label
        Me.Line2 = New DataDynamics.ActiveReports.Line
        Me.txtMonth = New DataDynamics.ActiveReports.TextBox
        Me.Label7 = New DataDynamics.ActiveReports.Label
        Me.Line3 = New DataDynamics.ActiveReports.Line
        Me.txtYear = New DataDynamics.ActiveReports.TextBox
        Me.Label8 = New DataDynamics.ActiveReports.Label
        Me.Line4 = New DataDynamics.ActiveReports.Line
        Me.txtSheet = New DataDynamics.ActiveReports.TextBox
        Me.Shape19 = New DataDynamics.ActiveReports.Shape
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.Label158 = New DataDynamics.ActiveReports.Label
        Me.Label159 = New DataDynamics.ActiveReports.Label
        Me.txtGrantor = New DataDynamics.ActiveReports.TextBox
        Me.txtGrantee = New DataDynamics.ActiveReports.TextBox
        Me.txtJurisCode = New DataDynamics.ActiveReports.TextBox
        Me.txtAssessorNumber = New DataDynamics.ActiveReports.TextBox
        Me.txtAssessorList = New DataDynamics.ActiveReports.TextBox
        Me.txtMoreAssessor = New DataDynamics.ActiveReports.TextBox
        Me.txtAddAssessor = New DataDynamics.ActiveReports.TextBox
        Me.Label160 = New DataDynamics.ActiveReports.Label
        Me.Line52 = New DataDynamics.ActiveReports.Line
        Me.Label161 = New DataDynamics.ActiveReports.Label
        Me.txtLegalAll = New DataDynamics.ActiveReports.TextBox
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtConsideration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label83, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label85, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label87, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label88, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label89, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label93, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label94, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label95, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label96, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label97, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label98, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label99, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label101, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label102, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label103, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label104, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label105, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label106, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label107, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label108, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label109, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label110, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label111, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label112, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label113, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label114, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label115, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label116, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label117, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label118, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label119, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label120, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label121, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label126, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label127, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label128, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label129, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label130, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label131, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label132, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label133, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label134, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label135, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label136, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label137, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label138, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label139, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label140, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label142, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label143, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label144, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label145, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label146, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label147, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label148, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label149, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label150, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label151, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label153, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label157, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLegal1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLegal2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLegal3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAttached, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLegal4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCounty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrantor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJurisCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssessorNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssessorList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMoreAssessor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddAssessor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLegalAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        'PageHeader1
        Me.PageHeader1.Height = 0.0!
        Me.PageHeader1.Name = "PageHeader1"
        'Detail1
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label17, Me.Shape2, Me.Label18, Me.Shape3, Me.Label16, Me.Shape1, Me.Label19, Me.Label20, Me.txtCode, Me.Label21, Me.Label22, Me.Label23, Me.Label24, Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Label35, Me.Label36, Me.Label37, Me.Label38, Me.Label39, Me.Label40, Me.Line5, Me.Line6, Me.Line7, Me.Line8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Line9, Me.Label14, Me.Line10, Me.Label15, Me.txtDate, Me.txtConsideration, Me.txtDocNumber, Me.Shape4, Me.Shape5, Me.Shape6, Me.Shape7, Me.Shape8, Me.Shape9, Me.Shape10, Me.Shape11, Me.Shape12, Me.Shape13, Me.Shape14, Me.Shape15, Me.Shape16, Me.Shape17, Me.Shape18, Me.Shape20, Me.Shape21, Me.Shape22, Me.Shape23, Me.Shape24, Me.Shape25, Me.Label34, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Line18, Me.Line19, Me.Line20, Me.Line21, Me.Line22, Me.Line23, Me.Line24, Me.Line25, Me.Line26, Me.Line27, Me.Line28, Me.Line29, Me.Line30, Me.Line31, Me.Line32, Me.Line33, Me.Line34, Me.Line35, Me.Label41, Me.Label42, Me.Label43, Me.Label44, Me.Label45, Me.Label46, Me.Label47, Me.Label48, Me.Label49, Me.Label50, Me.Label51, Me.Label52, Me.Label53, Me.Label54, Me.Label55, Me.Label56, Me.Label57, Me.Label58, Me.Label59, Me.Label60, Me.Label61, Me.Label62, Me.Label63, Me.Label64, Me.Label65, Me.Label66, Me.Label67, Me.Label68, Me.Label69, Me.Label70, Me.Label71, Me.Label73, Me.Label74, Me.Label75, Me.Label76, Me.Label77, Me.Label78, Me.Label79, Me.Label80, Me.Label81, Me.Label82, Me.Line36, Me.Line37, Me.Line38, Me.Line39, Me.Line40, Me.Line41, Me.Line42, Me.Line43, Me.Line44, Me.Line45, Me.Line46, Me.Line47, Me.Line48, Me.Line49, Me.Line50, Me.Line51, Me.Label83, Me.Label85, Me.Label86, Me.Label87, Me.Label88, Me.Label89, Me.Label90, Me.Label91, Me.Label92, Me.Label93, Me.Label94, Me.Label95, Me.Label96, Me.Label97, Me.Label98, Me.Label99, Me.Label100, Me.Label101, Me.Label102, Me.Label103, Me.Label104, Me.Label105, Me.Label106, Me.Label107, Me.Label108, Me.Label109, Me.Label110, Me.Label111, Me.Label112, Me.Label113, Me.Label114, Me.Label115, Me.Label116, Me.Label117, Me.Label118, Me.Label119, Me.Label120, Me.Label121, Me.Label122, Me.Label123, Me.Label124, Me.Label125, Me.Label126, Me.Label127, Me.Label128, Me.Label129, Me.Label130, Me.Label131, Me.Label132, Me.Label133, Me.Label134, Me.Label72, Me.Label84, Me.Label135, Me.Label136, Me.Label137, Me.Label138, Me.Label139, Me.Label140, Me.Label141, Me.Label142, Me.Label143, Me.Label144, Me.Label145, Me.Label146, Me.Label147, Me.Label148, Me.Label149, Me.Label150, Me.Label151, Me.Label152, Me.Label153, Me.Label154, Me.Label155, Me.Label156, Me.Label157, Me.txtLegal1, Me.txtLegal2, Me.txtLegal3, Me.lblAttached, Me.txtDocID, Me.txtLegal4, Me.txtCounty, Me.Line1, Me.Label5, Me.Label6, Me.Line2, Me.txtMonth, Me.Label7, Me.Line3, Me.txtYear, Me.Label8, Me.Line4, Me.txtSheet, Me.Shape19, Me.Label3, Me.Label2, Me.Label1, Me.Label4, Me.Label158, Me.Label159, Me.txtGrantor, Me.txtGrantee, Me.txtJurisCode, Me.txtAssessorNumber, Me.txtAssessorList, Me.txtMoreAssessor, Me.txtAddAssessor, Me.Label160, Me.Line52, Me.Label161, Me.txtLegalAll})
        Me.Detail1.Height = 10.5!
        Me.Detail1.Name = "Detail1"
        'Label17
        Me.Label17.Height = 0.125!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 4.3125!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label17.Text = "3-6"
        Me.Label17.Top = 4.6875!
        Me.Label17.Visible = False
        Me.Label17.Width = 0.3125!
        'Shape2
        Me.Shape2.Height = 0.17!
        Me.Shape2.Left = 4.3125!
        Me.Shape2.Name = "Shape2"
        Me.Shape2.RoundingRadius = 9.999999!
        Me.Shape2.Top = 4.6875!
        Me.Shape2.Visible = False
        Me.Shape2.Width = 0.3!
        'Label18
        Me.Label18.Height = 0.125!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 3.875!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label18.Text = "7-9"
        Me.Label18.Top = 4.875!
        Me.Label18.Visible = False
        Me.Label18.Width = 0.3125!
        'Shape3
        Me.Shape3.Height = 0.17!
        Me.Shape3.Left = 3.875!
        Me.Shape3.Name = "Shape3"
        Me.Shape3.RoundingRadius = 9.999999!
        Me.Shape3.Top = 4.875!
        Me.Shape3.Visible = False
        Me.Shape3.Width = 0.3!
        'Label16
        Me.Label16.Height = 0.125!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 3.875!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label16.Text = "1-2"
        Me.Label16.Top = 4.6875!
        Me.Label16.Visible = False
        Me.Label16.Width = 0.3125!
        'Shape1
        Me.Shape1.Height = 0.17!
        Me.Shape1.Left = 3.875!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = 9.999999!
        Me.Shape1.Top = 4.6875!
        Me.Shape1.Visible = False
        Me.Shape1.Width = 0.3!
        'Label19
        Me.Label19.Height = 0.125!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 4.3125!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label19.Text = "10-12"
        Me.Label19.Top = 4.875!
        Me.Label19.Visible = False
        Me.Label19.Width = 0.3125!
        'Label20
        Me.Label20.Height = 0.125!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 3.875!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label20.Text = "13"
        Me.Label20.Top = 5.0625!
        Me.Label20.Visible = False
        Me.Label20.Width = 0.3125!
        'txtCode
        Me.txtCode.DataField = "Code"
        Me.txtCode.Height = 0.1875!
        Me.txtCode.Left = 0.25!
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: cente" & _
            "r; ddo-char-set: 0"
        Me.txtCode.Text = Nothing
        Me.txtCode.Top = 3.625!
        Me.txtCode.Width = 0.8125!
        'Label21
        Me.Label21.Height = 0.125!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 4.3125!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label21.Text = "14-15"
        Me.Label21.Top = 5.0625!
        Me.Label21.Visible = False
        Me.Label21.Width = 0.3125!
        'Label22
        Me.Label22.Height = 0.125!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 3.875!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label22.Text = "16-18"
        Me.Label22.Top = 5.25!
        Me.Label22.Visible = False
        Me.Label22.Width = 0.3125!
        'Label23
        Me.Label23.Height = 0.125!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 4.3125!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label23.Text = "19-21"
        Me.Label23.Top = 5.25!
        Me.Label23.Visible = False
        Me.Label23.Width = 0.3125!
        'Label24
        Me.Label24.Height = 0.125!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 3.875!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label24.Text = "22-24"
        Me.Label24.Top = 5.4375!
        Me.Label24.Visible = False
        Me.Label24.Width = 0.3125!
        'Label25
        Me.Label25.Height = 0.125!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 4.3125!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label25.Text = "25-30"
        Me.Label25.Top = 5.4375!
        Me.Label25.Visible = False
        Me.Label25.Width = 0.3125!
        'Label26
        Me.Label26.Height = 0.125!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 3.875!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label26.Text = "31"
        Me.Label26.Top = 5.625!
        Me.Label26.Visible = False
        Me.Label26.Width = 0.3125!
        'Label27
        Me.Label27.Height = 0.125!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 4.3125!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label27.Text = "32-33"
        Me.Label27.Top = 5.625!
        Me.Label27.Visible = False
        Me.Label27.Width = 0.3125!
        'Label28
        Me.Label28.Height = 0.125!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 3.875!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label28.Text = "34-36"
        Me.Label28.Top = 5.8125!
        Me.Label28.Visible = False
        Me.Label28.Width = 0.3125!
        'Label29
        Me.Label29.Height = 0.125!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 4.3125!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label29.Text = "37-39"
        Me.Label29.Top = 5.8125!
        Me.Label29.Visible = False
        Me.Label29.Width = 0.3125!
        'Label30
        Me.Label30.Height = 0.125!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 3.875!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label30.Text = "40"
        Me.Label30.Top = 6.0!
        Me.Label30.Visible = False
        Me.Label30.Width = 0.3125!
        'Label31
        Me.Label31.Height = 0.125!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 4.3125!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label31.Text = "41-49"
        Me.Label31.Top = 6.0!
        Me.Label31.Visible = False
        Me.Label31.Width = 0.3125!
        'Label32
        Me.Label32.Height = 0.125!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 3.875!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label32.Text = "50-58"
        Me.Label32.Top = 6.1875!
        Me.Label32.Visible = False
        Me.Label32.Width = 0.3125!
        'Label33
        Me.Label33.Height = 0.125!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 4.3125!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label33.Text = "59"
        Me.Label33.Top = 6.1875!
        Me.Label33.Visible = False
        Me.Label33.Width = 0.313!
        'Label35
        Me.Label35.Height = 0.125!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 4.3125!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label35.Text = "61-64"
        Me.Label35.Top = 6.375!
        Me.Label35.Visible = False
        Me.Label35.Width = 0.313!
        'Label36
        Me.Label36.Height = 0.125!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 3.875!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label36.Text = "65-69"
        Me.Label36.Top = 6.5625!
        Me.Label36.Visible = False
        Me.Label36.Width = 0.313!
        'Label37
        Me.Label37.Height = 0.125!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 4.3125!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label37.Text = "70"
        Me.Label37.Top = 6.5625!
        Me.Label37.Visible = False
        Me.Label37.Width = 0.313!
        'Label38
        Me.Label38.Height = 0.125!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 3.875!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label38.Text = "71"
        Me.Label38.Top = 6.75!
        Me.Label38.Visible = False
        Me.Label38.Width = 0.313!
        'Label39
        Me.Label39.Height = 0.125!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 4.3125!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label39.Text = "72"
        Me.Label39.Top = 6.75!
        Me.Label39.Visible = False
        Me.Label39.Width = 0.3125!
        'Label40
        Me.Label40.Height = 0.125!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 4.125!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label40.Text = "80"
        Me.Label40.Top = 7.0625!
        Me.Label40.Visible = False
        Me.Label40.Width = 0.313!
        'Line5
        Me.Line5.Height = 0.0!
        Me.Line5.Left = 0.0!
        Me.Line5.LineWeight = 4.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 1.4375!
        Me.Line5.Width = 7.5!
        Me.Line5.X1 = 0.0!
        Me.Line5.X2 = 7.5!
        Me.Line5.Y1 = 1.4375!
        Me.Line5.Y2 = 1.4375!
        'Line6
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 0.0!
        Me.Line6.LineWeight = 4.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 2.25!
        Me.Line6.Width = 7.5!
        Me.Line6.X1 = 0.0!
        Me.Line6.X2 = 7.5!
        Me.Line6.Y1 = 2.25!
        Me.Line6.Y2 = 2.25!
        'Line7
        Me.Line7.Height = 0.8125!
        Me.Line7.Left = 2.25!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 1.4375!
        Me.Line7.Width = 0.0!
        Me.Line7.X1 = 2.25!
        Me.Line7.X2 = 2.25!
        Me.Line7.Y1 = 1.4375!
        Me.Line7.Y2 = 2.25!
        'Line8
        Me.Line8.Height = 0.75!
        Me.Line8.Left = 3.125!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 1.5!
        Me.Line8.Width = 0.0!
        Me.Line8.X1 = 3.125!
        Me.Line8.X2 = 3.125!
        Me.Line8.Y1 = 1.5!
        Me.Line8.Y2 = 2.25!
        'Label9
        Me.Label9.Height = 0.3125!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.125!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; text-align: ce" & _
            "nter; ddo-char-set: 0"
        Me.Label9.Text = "Date of Transaction"
        Me.Label9.Top = 1.4375!
        Me.Label9.Width = 0.8125!
        'Label10
        Me.Label10.Height = 0.125!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 1.0625!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Bell MT; font-size: 8.25pt; font-weight: bold; text-align: center; dd" & _
            "o-char-set: 0"
        Me.Label10.Text = "Full Amount"
        Me.Label10.Top = 1.4375!
        Me.Label10.Width = 1.0!
        'Label11
        Me.Label11.Height = 0.1875!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 1.0625!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; text-align: ce" & _
            "nter; ddo-char-set: 0"
        Me.Label11.Text = "of Consideration"
        Me.Label11.Top = 1.5625!
        Me.Label11.Width = 1.0!
        'Label12
        Me.Label12.Height = 0.4375!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 2.3125!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; text-align: ce" & _
            "nter; ddo-char-set: 0"
        Me.Label12.Text = "Book and Page or Document Number"
        Me.Label12.Top = 1.4375!
        Me.Label12.Width = 0.8125!
        'Label13
        Me.Label13.Height = 0.1875!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 3.1875!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set: " & _
            "0"
        Me.Label13.Text = "Legal Description"
        Me.Label13.Top = 1.4375!
        Me.Label13.Width = 1.125!
        'Line9
        Me.Line9.Height = 0.0!
        Me.Line9.Left = 0.125!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 2.0625!
        Me.Line9.Width = 0.8125!
        Me.Line9.X1 = 0.125!
        Me.Line9.X2 = 0.9375!
        Me.Line9.Y1 = 2.0625!
        Me.Line9.Y2 = 2.0625!
        'Label14
        Me.Label14.Height = 0.125!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0.25!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; text-align: ce" & _
            "nter; ddo-char-set: 0"
        Me.Label14.Text = "Date"
        Me.Label14.Top = 2.0625!
        Me.Label14.Width = 0.5625!
        'Line10
        Me.Line10.Height = 0.0!
        Me.Line10.Left = 1.25!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 2.0625!
        Me.Line10.Width = 0.8125!
        Me.Line10.X1 = 1.25!
        Me.Line10.X2 = 2.0625!
        Me.Line10.Y1 = 2.0625!
        Me.Line10.Y2 = 2.0625!
        'Label15
        Me.Label15.Height = 0.1875!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 1.125!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; vertical-align" & _
            ": bottom; ddo-char-set: 0"
        Me.Label15.Text = "$"
        Me.Label15.Top = 1.875!
        Me.Label15.Width = 0.125!
        'txtDate
        Me.txtDate.DataField = "DocumentDate"
        Me.txtDate.Height = 0.1875!
        Me.txtDate.Left = 0.125!
        Me.txtDate.Name = "txtDate"
        Me.txtDate.OutputFormat = resources.GetString("txtDate.OutputFormat")
        Me.txtDate.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: cente" & _
            "r; vertical-align: bottom; ddo-char-set: 0"
        Me.txtDate.Text = Nothing
        Me.txtDate.Top = 1.875!
        Me.txtDate.Width = 0.8125!
        'txtConsideration
        Me.txtConsideration.DataField = "Consideration"
        Me.txtConsideration.Height = 0.1875!
        Me.txtConsideration.Left = 1.3125!
        Me.txtConsideration.Name = "txtConsideration"
        Me.txtConsideration.OutputFormat = resources.GetString("txtConsideration.OutputFormat")
        Me.txtConsideration.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align:" & _
            " bottom; ddo-char-set: 0"
        Me.txtConsideration.Text = Nothing
        Me.txtConsideration.Top = 1.875!
        Me.txtConsideration.Width = 0.75!
        'txtDocNumber
        Me.txtDocNumber.DataField = "DocNumber"
        Me.txtDocNumber.Height = 0.1875!
        Me.txtDocNumber.Left = 2.25!
        Me.txtDocNumber.Name = "txtDocNumber"
        Me.txtDocNumber.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: cente" & _
            "r; vertical-align: bottom; ddo-char-set: 0"
        Me.txtDocNumber.Text = Nothing
        Me.txtDocNumber.Top = 2.0!
        Me.txtDocNumber.Width = 0.875!
        'Shape4
        Me.Shape4.Height = 0.17!
        Me.Shape4.Left = 4.3125!
        Me.Shape4.Name = "Shape4"
        Me.Shape4.RoundingRadius = 9.999999!
        Me.Shape4.Top = 4.875!
        Me.Shape4.Visible = False
        Me.Shape4.Width = 0.3!
        'Shape5
        Me.Shape5.Height = 0.17!
        Me.Shape5.Left = 3.875!
        Me.Shape5.Name = "Shape5"
        Me.Shape5.RoundingRadius = 9.999999!
        Me.Shape5.Top = 5.0625!
        Me.Shape5.Visible = False
        Me.Shape5.Width = 0.3!
        'Shape6
        Me.Shape6.Height = 0.17!
        Me.Shape6.Left = 4.3125!
        Me.Shape6.Name = "Shape6"
        Me.Shape6.RoundingRadius = 9.999999!
        Me.Shape6.Top = 5.0625!
        Me.Shape6.Visible = False
        Me.Shape6.Width = 0.3!
        'Shape7
        Me.Shape7.Height = 0.17!
        Me.Shape7.Left = 3.875!
        Me.Shape7.Name = "Shape7"
        Me.Shape7.RoundingRadius = 9.999999!
        Me.Shape7.Top = 5.25!
        Me.Shape7.Visible = False
        Me.Shape7.Width = 0.3!
        'Shape8
        Me.Shape8.Height = 0.17!
        Me.Shape8.Left = 4.3125!
        Me.Shape8.Name = "Shape8"
        Me.Shape8.RoundingRadius = 9.999999!
        Me.Shape8.Top = 5.25!
        Me.Shape8.Visible = False
        Me.Shape8.Width = 0.3!
        'Shape9
        Me.Shape9.Height = 0.17!
        Me.Shape9.Left = 3.875!
        Me.Shape9.Name = "Shape9"
        Me.Shape9.RoundingRadius = 9.999999!
        Me.Shape9.Top = 5.4375!
        Me.Shape9.Visible = False
        Me.Shape9.Width = 0.3!
        'Shape10
        Me.Shape10.Height = 0.17!
        Me.Shape10.Left = 4.3125!
        Me.Shape10.Name = "Shape10"
        Me.Shape10.RoundingRadius = 9.999999!
        Me.Shape10.Top = 5.4375!
        Me.Shape10.Visible = False
        Me.Shape10.Width = 0.3!
        'Shape11
        Me.Shape11.Height = 0.17!
        Me.Shape11.Left = 3.875!
        Me.Shape11.Name = "Shape11"
        Me.Shape11.RoundingRadius = 9.999999!
        Me.Shape11.Top = 5.625!
        Me.Shape11.Visible = False
        Me.Shape11.Width = 0.3!
        'Shape12
        Me.Shape12.Height = 0.17!
        Me.Shape12.Left = 4.3125!
        Me.Shape12.Name = "Shape12"
        Me.Shape12.RoundingRadius = 9.999999!
        Me.Shape12.Top = 5.625!
        Me.Shape12.Visible = False
        Me.Shape12.Width = 0.3!
        'Shape13
        Me.Shape13.Height = 0.17!
        Me.Shape13.Left = 3.875!
        Me.Shape13.Name = "Shape13"
        Me.Shape13.RoundingRadius = 9.999999!
        Me.Shape13.Top = 5.8125!
        Me.Shape13.Visible = False
        Me.Shape13.Width = 0.3!
        'Shape14
        Me.Shape14.Height = 0.17!
        Me.Shape14.Left = 4.3125!
        Me.Shape14.Name = "Shape14"
        Me.Shape14.RoundingRadius = 9.999999!
        Me.Shape14.Top = 5.8125!
        Me.Shape14.Visible = False
        Me.Shape14.Width = 0.3!
        'Shape15
        Me.Shape15.Height = 0.17!
        Me.Shape15.Left = 3.875!
        Me.Shape15.Name = "Shape15"
        Me.Shape15.RoundingRadius = 9.999999!
        Me.Shape15.Top = 6.0!
        Me.Shape15.Visible = False
        Me.Shape15.Width = 0.3!
        'Shape16
        Me.Shape16.Height = 0.17!
        Me.Shape16.Left = 4.3125!
        Me.Shape16.Name = "Shape16"
        Me.Shape16.RoundingRadius = 9.999999!
        Me.Shape16.Top = 6.0!
        Me.Shape16.Visible = False
        Me.Shape16.Width = 0.3!
        'Shape17
        Me.Shape17.Height = 0.17!
        Me.Shape17.Left = 3.875!
        Me.Shape17.Name = "Shape17"
        Me.Shape17.RoundingRadius = 9.999999!
        Me.Shape17.Top = 6.1875!
        Me.Shape17.Visible = False
        Me.Shape17.Width = 0.3!
        'Shape18
        Me.Shape18.Height = 0.17!
        Me.Shape18.Left = 4.3125!
        Me.Shape18.Name = "Shape18"
        Me.Shape18.RoundingRadius = 9.999999!
        Me.Shape18.Top = 6.1875!
        Me.Shape18.Visible = False
        Me.Shape18.Width = 0.3!
        'Shape20
        Me.Shape20.Height = 0.17!
        Me.Shape20.Left = 4.3125!
        Me.Shape20.Name = "Shape20"
        Me.Shape20.RoundingRadius = 9.999999!
        Me.Shape20.Top = 6.375!
        Me.Shape20.Visible = False
        Me.Shape20.Width = 0.3!
        'Shape21
        Me.Shape21.Height = 0.17!
        Me.Shape21.Left = 3.875!
        Me.Shape21.Name = "Shape21"
        Me.Shape21.RoundingRadius = 9.999999!
        Me.Shape21.Top = 6.5625!
        Me.Shape21.Visible = False
        Me.Shape21.Width = 0.3!
        'Shape22
        Me.Shape22.Height = 0.17!
        Me.Shape22.Left = 4.3125!
        Me.Shape22.Name = "Shape22"
        Me.Shape22.RoundingRadius = 9.999999!
        Me.Shape22.Top = 6.5625!
        Me.Shape22.Visible = False
        Me.Shape22.Width = 0.3!
        'Shape23
        Me.Shape23.Height = 0.17!
        Me.Shape23.Left = 3.875!
        Me.Shape23.Name = "Shape23"
        Me.Shape23.RoundingRadius = 9.999999!
        Me.Shape23.Top = 6.75!
        Me.Shape23.Visible = False
        Me.Shape23.Width = 0.3!
        'Shape24
        Me.Shape24.Height = 0.17!
        Me.Shape24.Left = 4.3125!
        Me.Shape24.Name = "Shape24"
        Me.Shape24.RoundingRadius = 9.999999!
        Me.Shape24.Top = 6.75!
        Me.Shape24.Visible = False
        Me.Shape24.Width = 0.3!
        'Shape25
        Me.Shape25.Height = 0.17!
        Me.Shape25.Left = 4.125!
        Me.Shape25.Name = "Shape25"
        Me.Shape25.RoundingRadius = 9.999999!
        Me.Shape25.Top = 7.0!
        Me.Shape25.Visible = False
        Me.Shape25.Width = 0.3!
        'Label34
        Me.Label34.Height = 0.125!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 3.875!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0" & _
            ""
        Me.Label34.Text = "60"
        Me.Label34.Top = 6.375!
        Me.Label34.Visible = False
        Me.Label34.Width = 0.313!
        'Line11
        Me.Line11.Height = 0.0!
        Me.Line11.Left = 0.25!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 2.5625!
        Me.Line11.Width = 0.8125!
        Me.Line11.X1 = 0.25!
        Me.Line11.X2 = 1.0625!
        Me.Line11.Y1 = 2.5625!
        Me.Line11.Y2 = 2.5625!
        'Line12
        Me.Line12.Height = 0.0!
        Me.Line12.Left = 0.25!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 2.875!
        Me.Line12.Width = 0.8125!
        Me.Line12.X1 = 0.25!
        Me.Line12.X2 = 1.0625!
        Me.Line12.Y1 = 2.875!
        Me.Line12.Y2 = 2.875!
        'Line13
        Me.Line13.Height = 0.0!
        Me.Line13.Left = 0.25!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 3.1875!
        Me.Line13.Width = 0.8125!
        Me.Line13.X1 = 0.25!
        Me.Line13.X2 = 1.0625!
        Me.Line13.Y1 = 3.1875!
        Me.Line13.Y2 = 3.1875!
        'Line14
        Me.Line14.Height = 0.0!
        Me.Line14.Left = 0.25!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 3.5!
        Me.Line14.Width = 0.8125!
        Me.Line14.X1 = 0.25!
        Me.Line14.X2 = 1.0625!
        Me.Line14.Y1 = 3.5!
        Me.Line14.Y2 = 3.5!
        'Line15
        Me.Line15.Height = 0.0!
        Me.Line15.Left = 0.25!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 3.8125!
        Me.Line15.Width = 0.8125!
        Me.Line15.X1 = 0.25!
        Me.Line15.X2 = 1.0625!
        Me.Line15.Y1 = 3.8125!
        Me.Line15.Y2 = 3.8125!
        'Line16
        Me.Line16.Height = 0.0!
        Me.Line16.Left = 0.25!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 4.125!
        Me.Line16.Width = 0.8125!
        Me.Line16.X1 = 0.25!
        Me.Line16.X2 = 1.0625!
        Me.Line16.Y1 = 4.125!
        Me.Line16.Y2 = 4.125!
        'Line17
        Me.Line17.Height = 0.0!
        Me.Line17.Left = 0.25!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 4.4375!
        Me.Line17.Width = 0.8125!
        Me.Line17.X1 = 0.25!
        Me.Line17.X2 = 1.0625!
        Me.Line17.Y1 = 4.4375!
        Me.Line17.Y2 = 4.4375!
        'Line18
        Me.Line18.Height = 0.0!
        Me.Line18.Left = 0.25!
        Me.Line18.LineWeight = 1.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 4.75!
        Me.Line18.Width = 0.8125!
        Me.Line18.X1 = 0.25!
        Me.Line18.X2 = 1.0625!
        Me.Line18.Y1 = 4.75!
        Me.Line18.Y2 = 4.75!
        'Line19
        Me.Line19.Height = 0.0!
        Me.Line19.Left = 0.25!
        Me.Line19.LineWeight = 1.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 5.0625!
        Me.Line19.Width = 0.8125!
        Me.Line19.X1 = 0.25!
        Me.Line19.X2 = 1.0625!
        Me.Line19.Y1 = 5.0625!
        Me.Line19.Y2 = 5.0625!
        'Line20
        Me.Line20.Height = 0.0!
        Me.Line20.Left = 0.25!
        Me.Line20.LineWeight = 1.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 5.375!
        Me.Line20.Width = 0.8125!
        Me.Line20.X1 = 0.25!
        Me.Line20.X2 = 1.0625!
        Me.Line20.Y1 = 5.375!
        Me.Line20.Y2 = 5.375!
        'Line21
        Me.Line21.Height = 0.0!
        Me.Line21.Left = 0.25!
        Me.Line21.LineWeight = 1.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 5.6875!
        Me.Line21.Width = 0.8125!
        Me.Line21.X1 = 0.25!
        Me.Line21.X2 = 1.0625!
        Me.Line21.Y1 = 5.6875!
        Me.Line21.Y2 = 5.6875!
        'Line22
        Me.Line22.Height = 0.0!
        Me.Line22.Left = 0.25!
        Me.Line22.LineWeight = 1.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 6.0!
        Me.Line22.Width = 0.8125!
        Me.Line22.X1 = 0.25!
        Me.Line22.X2 = 1.0625!
        Me.Line22.Y1 = 6.0!
        Me.Line22.Y2 = 6.0!
        'Line23
        Me.Line23.Height = 0.0!
        Me.Line23.Left = 0.25!
        Me.Line23.LineWeight = 1.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 6.25!
        Me.Line23.Width = 0.8125!
        Me.Line23.X1 = 0.25!
        Me.Line23.X2 = 1.0625!
        Me.Line23.Y1 = 6.25!
        Me.Line23.Y2 = 6.25!
        'Line24
        Me.Line24.Height = 0.0!
        Me.Line24.Left = 0.25!
        Me.Line24.LineWeight = 1.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 6.5625!
        Me.Line24.Width = 0.8125!
        Me.Line24.X1 = 0.25!
        Me.Line24.X2 = 1.0625!
        Me.Line24.Y1 = 6.5625!
        Me.Line24.Y2 = 6.5625!
        'Line25
        Me.Line25.Height = 0.0!
        Me.Line25.Left = 0.25!
        Me.Line25.LineWeight = 1.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 6.9!
        Me.Line25.Width = 0.8125!
        Me.Line25.X1 = 0.25!
        Me.Line25.X2 = 1.0625!
        Me.Line25.Y1 = 6.9!
        Me.Line25.Y2 = 6.9!
        'Line26
        Me.Line26.Height = 0.0!
        Me.Line26.Left = 0.25!
        Me.Line26.LineWeight = 1.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 7.25!
        Me.Line26.Width = 0.8125!
        Me.Line26.X1 = 0.25!
        Me.Line26.X2 = 1.0625!
        Me.Line26.Y1 = 7.25!
        Me.Line26.Y2 = 7.25!
        'Line27
        Me.Line27.Height = 0.0!
        Me.Line27.Left = 0.25!
        Me.Line27.LineWeight = 1.0!
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 7.5!
        Me.Line27.Width = 0.8125!
        Me.Line27.X1 = 0.25!
        Me.Line27.X2 = 1.0625!
        Me.Line27.Y1 = 7.5!
        Me.Line27.Y2 = 7.5!
        'Line28
        Me.Line28.Height = 0.0!
        Me.Line28.Left = 0.25!
        Me.Line28.LineWeight = 1.0!
        Me.Line28.Name = "Line28"
        Me.Line28.Top = 7.875!
        Me.Line28.Width = 0.8125!
        Me.Line28.X1 = 0.25!
        Me.Line28.X2 = 1.0625!
        Me.Line28.Y1 = 7.875!
        Me.Line28.Y2 = 7.875!
        'Line29
        Me.Line29.Height = 0.0!
        Me.Line29.Left = 0.25!
        Me.Line29.LineWeight = 1.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 8.1875!
        Me.Line29.Width = 0.8125!
        Me.Line29.X1 = 0.25!
        Me.Line29.X2 = 1.0625!
        Me.Line29.Y1 = 8.1875!
        Me.Line29.Y2 = 8.1875!
        'Line30
        Me.Line30.Height = 0.0!
        Me.Line30.Left = 0.25!
        Me.Line30.LineWeight = 1.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 8.5!
        Me.Line30.Width = 0.8125!
        Me.Line30.X1 = 0.25!
        Me.Line30.X2 = 1.0625!
        Me.Line30.Y1 = 8.5!
        Me.Line30.Y2 = 8.5!
        'Line31
        Me.Line31.Height = 0.0!
        Me.Line31.Left = 0.25!
        Me.Line31.LineWeight = 1.0!
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 8.8125!
        Me.Line31.Width = 0.8125!
        Me.Line31.X1 = 0.25!
        Me.Line31.X2 = 1.0625!
        Me.Line31.Y1 = 8.8125!
        Me.Line31.Y2 = 8.8125!
        'Line32
        Me.Line32.Height = 0.0!
        Me.Line32.Left = 0.25!
        Me.Line32.LineWeight = 1.0!
        Me.Line32.Name = "Line32"
        Me.Line32.Top = 9.125!
        Me.Line32.Width = 0.8125!
        Me.Line32.X1 = 0.25!
        Me.Line32.X2 = 1.0625!
        Me.Line32.Y1 = 9.125!
        Me.Line32.Y2 = 9.125!
        'Line33
        Me.Line33.Height = 0.0!
        Me.Line33.Left = 0.25!
        Me.Line33.LineWeight = 1.0!
        Me.Line33.Name = "Line33"
        Me.Line33.Top = 9.4375!
        Me.Line33.Width = 0.8125!
        Me.Line33.X1 = 0.25!
        Me.Line33.X2 = 1.0625!
        Me.Line33.Y1 = 9.4375!
        Me.Line33.Y2 = 9.4375!
        'Line34
        Me.Line34.Height = 0.0!
        Me.Line34.Left = 0.25!
        Me.Line34.LineWeight = 1.0!
        Me.Line34.Name = "Line34"
        Me.Line34.Top = 9.75!
        Me.Line34.Width = 0.8125!
        Me.Line34.X1 = 0.25!
        Me.Line34.X2 = 1.0625!
        Me.Line34.Y1 = 9.75!
        Me.Line34.Y2 = 9.75!
        'Line35
        Me.Line35.Height = 0.0!
        Me.Line35.Left = 5.125!
        Me.Line35.LineWeight = 1.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 2.5625!
        Me.Line35.Width = 1.6875!
        Me.Line35.X1 = 5.125!
        Me.Line35.X2 = 6.8125!
        Me.Line35.Y1 = 2.5625!
        Me.Line35.Y2 = 2.5625!
        'Label41
        Me.Label41.Height = 0.1875!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 0.0625!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label41.Text = "1."
        Me.Label41.Top = 2.375!
        Me.Label41.Width = 0.1875!
        'Label42
        Me.Label42.Height = 0.1875!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 0.0625!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label42.Text = "2."
        Me.Label42.Top = 2.75!
        Me.Label42.Width = 0.1875!
        'Label43
        Me.Label43.Height = 0.1875!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 0.0625!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label43.Text = "3."
        Me.Label43.Top = 3.0625!
        Me.Label43.Width = 0.1875!
        'Label44
        Me.Label44.Height = 0.1875!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 0.0625!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label44.Text = "4."
        Me.Label44.Top = 3.375!
        Me.Label44.Width = 0.1875!
        'Label45
        Me.Label45.Height = 0.1875!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 0.0625!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label45.Text = "5."
        Me.Label45.Top = 3.625!
        Me.Label45.Width = 0.1875!
        'Label46
        Me.Label46.Height = 0.1875!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 0.0625!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label46.Text = "6."
        Me.Label46.Top = 3.9375!
        Me.Label46.Width = 0.1875!
        'Label47
        Me.Label47.Height = 0.1875!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 0.0625!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label47.Text = "7."
        Me.Label47.Top = 4.25!
        Me.Label47.Width = 0.1875!
        'Label48
        Me.Label48.Height = 0.1875!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 0.0625!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label48.Text = "8."
        Me.Label48.Top = 4.5625!
        Me.Label48.Width = 0.1875!
        'Label49
        Me.Label49.Height = 0.1875!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 0.0625!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label49.Text = "9."
        Me.Label49.Top = 4.875!
        Me.Label49.Width = 0.1875!
        'Label50
        Me.Label50.Height = 0.1875!
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 0.0!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label50.Text = "10."
        Me.Label50.Top = 5.1875!
        Me.Label50.Width = 0.25!
        'Label51
        Me.Label51.Height = 0.1875!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 0.0!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label51.Text = "11."
        Me.Label51.Top = 5.5!
        Me.Label51.Width = 0.25!
        'Label52
        Me.Label52.Height = 0.188!
        Me.Label52.HyperLink = Nothing
        Me.Label52.Left = 0.0!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label52.Text = "12."
        Me.Label52.Top = 5.795!
        Me.Label52.Width = 0.25!
        'Label53
        Me.Label53.Height = 0.188!
        Me.Label53.HyperLink = Nothing
        Me.Label53.Left = 0.0!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label53.Text = "13."
        Me.Label53.Top = 6.0625!
        Me.Label53.Width = 0.25!
        'Label54
        Me.Label54.Height = 0.188!
        Me.Label54.HyperLink = Nothing
        Me.Label54.Left = 0.0!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label54.Text = "14."
        Me.Label54.Top = 6.39!
        Me.Label54.Width = 0.25!
        'Label55
        Me.Label55.Height = 0.188!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 0.0!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label55.Text = "15."
        Me.Label55.Top = 6.69!
        Me.Label55.Width = 0.25!
        'Label56
        Me.Label56.Height = 0.188!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 0.0!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label56.Text = "16."
        Me.Label56.Top = 7.0625!
        Me.Label56.Width = 0.25!
        'Label57
        Me.Label57.Height = 0.1875!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 0.0!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; ddo-char-set: 0"
        Me.Label57.Text = "17."
        Me.Label57.Top = 7.35!
        Me.Label57.Width = 0.25!
        'Label58
        Me.Label58.Height = 0.1875!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 0.0!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; ddo-char-set: 0"
        Me.Label58.Text = "18."
        Me.Label58.Top = 7.6875!
        Me.Label58.Width = 0.25!
        'Label59
        Me.Label59.Height = 0.188!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 0.0!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label59.Text = "19."
        Me.Label59.Top = 8.0!
        Me.Label59.Width = 0.25!
        'Label60
        Me.Label60.Height = 0.188!
        Me.Label60.HyperLink = Nothing
        Me.Label60.Left = 0.0!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label60.Text = "20."
        Me.Label60.Top = 8.3125!
        Me.Label60.Width = 0.25!
        'Label61
        Me.Label61.Height = 0.188!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 0.0!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label61.Text = "21."
        Me.Label61.Top = 8.625!
        Me.Label61.Width = 0.25!
        'Label62
        Me.Label62.Height = 0.188!
        Me.Label62.HyperLink = Nothing
        Me.Label62.Left = 0.0!
        Me.Label62.Name = "Label62"
        Me.Label62.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label62.Text = "23."
        Me.Label62.Top = 9.1875!
        Me.Label62.Width = 0.25!
        'Label63
        Me.Label63.Height = 0.188!
        Me.Label63.HyperLink = Nothing
        Me.Label63.Left = 0.0!
        Me.Label63.Name = "Label63"
        Me.Label63.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label63.Text = "22."
        Me.Label63.Top = 8.9375!
        Me.Label63.Width = 0.25!
        'Label64
        Me.Label64.Height = 0.188!
        Me.Label64.HyperLink = Nothing
        Me.Label64.Left = 4.875!
        Me.Label64.Name = "Label64"
        Me.Label64.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label64.Text = "34."
        Me.Label64.Top = 6.5!
        Me.Label64.Width = 0.25!
        'Label65
        Me.Label65.Height = 0.188!
        Me.Label65.HyperLink = Nothing
        Me.Label65.Left = 4.875!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label65.Text = "35."
        Me.Label65.Top = 6.8125!
        Me.Label65.Width = 0.25!
        'Label66
        Me.Label66.Height = 0.188!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 4.875!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label66.Text = "36."
        Me.Label66.Top = 7.125!
        Me.Label66.Width = 0.25!
        'Label67
        Me.Label67.Height = 0.188!
        Me.Label67.HyperLink = Nothing
        Me.Label67.Left = 4.875!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label67.Text = "37."
        Me.Label67.Top = 8.1875!
        Me.Label67.Width = 0.25!
        'Label68
        Me.Label68.Height = 0.188!
        Me.Label68.HyperLink = Nothing
        Me.Label68.Left = 4.875!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label68.Text = "38."
        Me.Label68.Top = 8.5!
        Me.Label68.Width = 0.25!
        'Label69
        Me.Label69.Height = 0.188!
        Me.Label69.HyperLink = Nothing
        Me.Label69.Left = 4.875!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label69.Text = "39."
        Me.Label69.Top = 8.8125!
        Me.Label69.Width = 0.25!
        'Label70
        Me.Label70.Height = 0.188!
        Me.Label70.HyperLink = Nothing
        Me.Label70.Left = 4.875!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label70.Text = "40."
        Me.Label70.Top = 9.1875!
        Me.Label70.Width = 0.25!
        'Label71
        Me.Label71.Height = 0.188!
        Me.Label71.HyperLink = Nothing
        Me.Label71.Left = 4.875!
        Me.Label71.Name = "Label71"
        Me.Label71.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label71.Text = "41."
        Me.Label71.Top = 9.4375!
        Me.Label71.Width = 0.25!
        'Label73
        Me.Label73.Height = 0.188!
        Me.Label73.HyperLink = Nothing
        Me.Label73.Left = 0.0!
        Me.Label73.Name = "Label73"
        Me.Label73.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label73.Text = "24."
        Me.Label73.Top = 9.5625!
        Me.Label73.Width = 0.25!
        'Label74
        Me.Label74.Height = 0.1875!
        Me.Label74.HyperLink = Nothing
        Me.Label74.Left = 4.875!
        Me.Label74.Name = "Label74"
        Me.Label74.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label74.Text = "25."
        Me.Label74.Top = 2.375!
        Me.Label74.Width = 0.25!
        'Label75
        Me.Label75.Height = 0.188!
        Me.Label75.HyperLink = Nothing
        Me.Label75.Left = 4.875!
        Me.Label75.Name = "Label75"
        Me.Label75.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label75.Text = "26."
        Me.Label75.Top = 2.6875!
        Me.Label75.Width = 0.25!
        'Label76
        Me.Label76.Height = 0.188!
        Me.Label76.HyperLink = Nothing
        Me.Label76.Left = 4.875!
        Me.Label76.Name = "Label76"
        Me.Label76.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label76.Text = "27."
        Me.Label76.Top = 4.25!
        Me.Label76.Width = 0.25!
        'Label77
        Me.Label77.Height = 0.188!
        Me.Label77.HyperLink = Nothing
        Me.Label77.Left = 4.875!
        Me.Label77.Name = "Label77"
        Me.Label77.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label77.Text = "28."
        Me.Label77.Top = 4.5625!
        Me.Label77.Width = 0.25!
        'Label78
        Me.Label78.Height = 0.188!
        Me.Label78.HyperLink = Nothing
        Me.Label78.Left = 4.875!
        Me.Label78.Name = "Label78"
        Me.Label78.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label78.Text = "29."
        Me.Label78.Top = 4.875!
        Me.Label78.Width = 0.25!
        'Label79
        Me.Label79.Height = 0.188!
        Me.Label79.HyperLink = Nothing
        Me.Label79.Left = 4.875!
        Me.Label79.Name = "Label79"
        Me.Label79.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label79.Text = "30."
        Me.Label79.Top = 5.1875!
        Me.Label79.Width = 0.25!
        'Label80
        Me.Label80.Height = 0.188!
        Me.Label80.HyperLink = Nothing
        Me.Label80.Left = 4.875!
        Me.Label80.Name = "Label80"
        Me.Label80.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label80.Text = "31."
        Me.Label80.Top = 5.5!
        Me.Label80.Width = 0.25!
        'Label81
        Me.Label81.Height = 0.188!
        Me.Label81.HyperLink = Nothing
        Me.Label81.Left = 4.875!
        Me.Label81.Name = "Label81"
        Me.Label81.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label81.Text = "32."
        Me.Label81.Top = 5.8125!
        Me.Label81.Width = 0.25!
        'Label82
        Me.Label82.Height = 0.188!
        Me.Label82.HyperLink = Nothing
        Me.Label82.Left = 4.875!
        Me.Label82.Name = "Label82"
        Me.Label82.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label82.Text = "33."
        Me.Label82.Top = 6.125!
        Me.Label82.Width = 0.25!
        'Line36
        Me.Line36.Height = 0.0!
        Me.Line36.Left = 5.125!
        Me.Line36.LineWeight = 1.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 2.875!
        Me.Line36.Width = 0.8125!
        Me.Line36.X1 = 5.125!
        Me.Line36.X2 = 5.9375!
        Me.Line36.Y1 = 2.875!
        Me.Line36.Y2 = 2.875!
        'Line37
        Me.Line37.Height = 0.0!
        Me.Line37.Left = 5.125!
        Me.Line37.LineWeight = 1.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 8.9375!
        Me.Line37.Width = 0.8125!
        Me.Line37.X1 = 5.125!
        Me.Line37.X2 = 5.9375!
        Me.Line37.Y1 = 8.9375!
        Me.Line37.Y2 = 8.9375!
        'Line38
        Me.Line38.Height = 0.0!
        Me.Line38.Left = 5.125!
        Me.Line38.LineWeight = 1.0!
        Me.Line38.Name = "Line38"
        Me.Line38.Top = 4.4375!
        Me.Line38.Width = 0.8125!
        Me.Line38.X1 = 5.125!
        Me.Line38.X2 = 5.9375!
        Me.Line38.Y1 = 4.4375!
        Me.Line38.Y2 = 4.4375!
        'Line39
        Me.Line39.Height = 0.0!
        Me.Line39.Left = 5.125!
        Me.Line39.LineWeight = 1.0!
        Me.Line39.Name = "Line39"
        Me.Line39.Top = 4.75!
        Me.Line39.Width = 0.8125!
        Me.Line39.X1 = 5.125!
        Me.Line39.X2 = 5.9375!
        Me.Line39.Y1 = 4.75!
        Me.Line39.Y2 = 4.75!
        'Line40
        Me.Line40.Height = 0.0!
        Me.Line40.Left = 5.125!
        Me.Line40.LineWeight = 1.0!
        Me.Line40.Name = "Line40"
        Me.Line40.Top = 5.0625!
        Me.Line40.Width = 0.8125!
        Me.Line40.X1 = 5.125!
        Me.Line40.X2 = 5.9375!
        Me.Line40.Y1 = 5.0625!
        Me.Line40.Y2 = 5.0625!
        'Line41
        Me.Line41.Height = 0.0!
        Me.Line41.Left = 5.125!
        Me.Line41.LineWeight = 1.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 5.375!
        Me.Line41.Width = 0.8125!
        Me.Line41.X1 = 5.125!
        Me.Line41.X2 = 5.9375!
        Me.Line41.Y1 = 5.375!
        Me.Line41.Y2 = 5.375!
        'Line42
        Me.Line42.Height = 0.0!
        Me.Line42.Left = 5.125!
        Me.Line42.LineWeight = 1.0!
        Me.Line42.Name = "Line42"
        Me.Line42.Top = 7.25!
        Me.Line42.Width = 0.8125!
        Me.Line42.X1 = 5.125!
        Me.Line42.X2 = 5.9375!
        Me.Line42.Y1 = 7.25!
        Me.Line42.Y2 = 7.25!
        'Line43
        Me.Line43.Height = 0.0!
        Me.Line43.Left = 5.125!
        Me.Line43.LineWeight = 1.0!
        Me.Line43.Name = "Line43"
        Me.Line43.Top = 8.6875!
        Me.Line43.Width = 0.8125!
        Me.Line43.X1 = 5.125!
        Me.Line43.X2 = 5.9375!
        Me.Line43.Y1 = 8.6875!
        Me.Line43.Y2 = 8.6875!
        'Line44
        Me.Line44.Height = 0.0!
        Me.Line44.Left = 5.125!
        Me.Line44.LineWeight = 1.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 8.375!
        Me.Line44.Width = 0.8125!
        Me.Line44.X1 = 5.125!
        Me.Line44.X2 = 5.9375!
        Me.Line44.Y1 = 8.375!
        Me.Line44.Y2 = 8.375!
        'Line45
        Me.Line45.Height = 0.0!
        Me.Line45.Left = 5.125!
        Me.Line45.LineWeight = 1.0!
        Me.Line45.Name = "Line45"
        Me.Line45.Top = 9.375!
        Me.Line45.Width = 0.8125!
        Me.Line45.X1 = 5.125!
        Me.Line45.X2 = 5.9375!
        Me.Line45.Y1 = 9.375!
        Me.Line45.Y2 = 9.375!
        'Line46
        Me.Line46.Height = 0.0!
        Me.Line46.Left = 5.125!
        Me.Line46.LineWeight = 1.0!
        Me.Line46.Name = "Line46"
        Me.Line46.Top = 5.6875!
        Me.Line46.Width = 0.8125!
        Me.Line46.X1 = 5.125!
        Me.Line46.X2 = 5.9375!
        Me.Line46.Y1 = 5.6875!
        Me.Line46.Y2 = 5.6875!
        'Line47
        Me.Line47.Height = 0.0!
        Me.Line47.Left = 5.125!
        Me.Line47.LineWeight = 1.0!
        Me.Line47.Name = "Line47"
        Me.Line47.Top = 6.0!
        Me.Line47.Width = 0.8125!
        Me.Line47.X1 = 5.125!
        Me.Line47.X2 = 5.9375!
        Me.Line47.Y1 = 6.0!
        Me.Line47.Y2 = 6.0!
        'Line48
        Me.Line48.Height = 0.0!
        Me.Line48.Left = 5.125!
        Me.Line48.LineWeight = 1.0!
        Me.Line48.Name = "Line48"
        Me.Line48.Top = 6.3125!
        Me.Line48.Width = 0.8125!
        Me.Line48.X1 = 5.125!
        Me.Line48.X2 = 5.9375!
        Me.Line48.Y1 = 6.3125!
        Me.Line48.Y2 = 6.3125!
        'Line49
        Me.Line49.Height = 0.0!
        Me.Line49.Left = 5.125!
        Me.Line49.LineWeight = 1.0!
        Me.Line49.Name = "Line49"
        Me.Line49.Top = 6.625!
        Me.Line49.Width = 0.8125!
        Me.Line49.X1 = 5.125!
        Me.Line49.X2 = 5.9375!
        Me.Line49.Y1 = 6.625!
        Me.Line49.Y2 = 6.625!
        'Line50
        Me.Line50.Height = 0.0!
        Me.Line50.Left = 5.125!
        Me.Line50.LineWeight = 1.0!
        Me.Line50.Name = "Line50"
        Me.Line50.Top = 6.9375!
        Me.Line50.Width = 0.8125!
        Me.Line50.X1 = 5.125!
        Me.Line50.X2 = 5.9375!
        Me.Line50.Y1 = 6.9375!
        Me.Line50.Y2 = 6.9375!
        'Line51
        Me.Line51.Height = 0.0!
        Me.Line51.Left = 5.125!
        Me.Line51.LineWeight = 1.0!
        Me.Line51.Name = "Line51"
        Me.Line51.Top = 9.625!
        Me.Line51.Width = 0.8125!
        Me.Line51.X1 = 5.125!
        Me.Line51.X2 = 5.9375!
        Me.Line51.Y1 = 9.625!
        Me.Line51.Y2 = 9.625!
        'Label83
        Me.Label83.Height = 0.1875!
        Me.Label83.HyperLink = Nothing
        Me.Label83.Left = 0.125!
        Me.Label83.Name = "Label83"
        Me.Label83.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label83.Text = "(For State Office Use Only)"
        Me.Label83.Top = 9.8125!
        Me.Label83.Width = 1.4375!
        'Label85
        Me.Label85.Height = 0.1875!
        Me.Label85.HyperLink = Nothing
        Me.Label85.Left = 1.125!
        Me.Label85.Name = "Label85"
        Me.Label85.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label85.Text = "Computer Setup Number"
        Me.Label85.Top = 2.4375!
        Me.Label85.Width = 1.375!
        'Label86
        Me.Label86.Height = 0.1875!
        Me.Label86.HyperLink = Nothing
        Me.Label86.Left = 2.5625!
        Me.Label86.Name = "Label86"
        Me.Label86.Style = "font-family: Times New Roman; font-size: 6.75pt; ddo-char-set: 0"
        Me.Label86.Text = "(State Use Only)"
        Me.Label86.Top = 2.4375!
        Me.Label86.Width = 0.8125!
        'Label87
        Me.Label87.Height = 0.1875!
        Me.Label87.HyperLink = Nothing
        Me.Label87.Left = 1.125!
        Me.Label87.Name = "Label87"
        Me.Label87.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label87.Text = "Date of Purchase Agreement"
        Me.Label87.Top = 2.75!
        Me.Label87.Width = 1.625!
        'Label88
        Me.Label88.Height = 0.1875!
        Me.Label88.HyperLink = Nothing
        Me.Label88.Left = 1.125!
        Me.Label88.Name = "Label88"
        Me.Label88.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label88.Text = "Book Number"
        Me.Label88.Top = 3.0625!
        Me.Label88.Width = 1.4375!
        'Label89
        Me.Label89.Height = 0.1875!
        Me.Label89.HyperLink = Nothing
        Me.Label89.Left = 1.125!
        Me.Label89.Name = "Label89"
        Me.Label89.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label89.Text = "Page Number"
        Me.Label89.Top = 3.375!
        Me.Label89.Width = 1.4375!
        'Label90
        Me.Label90.Height = 0.1875!
        Me.Label90.HyperLink = Nothing
        Me.Label90.Left = 1.125!
        Me.Label90.Name = "Label90"
        Me.Label90.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label90.Text = "Type of Affidavit"
        Me.Label90.Top = 3.625!
        Me.Label90.Width = 1.4375!
        'Label91
        Me.Label91.Height = 0.1875!
        Me.Label91.HyperLink = Nothing
        Me.Label91.Left = 1.125!
        Me.Label91.Name = "Label91"
        Me.Label91.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label91.Text = "County Number"
        Me.Label91.Top = 4.0!
        Me.Label91.Width = 1.4375!
        'Label92
        Me.Label92.Height = 0.1875!
        Me.Label92.HyperLink = Nothing
        Me.Label92.Left = 1.125!
        Me.Label92.Name = "Label92"
        Me.Label92.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label92.Text = "City Number"
        Me.Label92.Top = 4.3125!
        Me.Label92.Width = 1.4375!
        'Label93
        Me.Label93.Height = 0.1875!
        Me.Label93.HyperLink = Nothing
        Me.Label93.Left = 1.125!
        Me.Label93.Name = "Label93"
        Me.Label93.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label93.Text = "Lot Number"
        Me.Label93.Top = 4.625!
        Me.Label93.Width = 1.4375!
        'Label94
        Me.Label94.Height = 0.1875!
        Me.Label94.HyperLink = Nothing
        Me.Label94.Left = 1.125!
        Me.Label94.Name = "Label94"
        Me.Label94.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label94.Text = "Method of verification"
        Me.Label94.Top = 9.325!
        Me.Label94.Width = 1.25!
        'Label95
        Me.Label95.Height = 0.1875!
        Me.Label95.HyperLink = Nothing
        Me.Label95.Left = 1.125!
        Me.Label95.Name = "Label95"
        Me.Label95.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label95.Text = "Acres"
        Me.Label95.Top = 8.3125!
        Me.Label95.Width = 0.375!
        'Label96
        Me.Label96.Height = 0.1875!
        Me.Label96.HyperLink = Nothing
        Me.Label96.Left = 1.125!
        Me.Label96.Name = "Label96"
        Me.Label96.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label96.Text = "Area Type"
        Me.Label96.Top = 8.0625!
        Me.Label96.Width = 0.5625!
        'Label97
        Me.Label97.Height = 0.1875!
        Me.Label97.HyperLink = Nothing
        Me.Label97.Left = 1.125!
        Me.Label97.Name = "Label97"
        Me.Label97.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label97.Text = "Agency verifying"
        Me.Label97.Top = 9.625!
        Me.Label97.Width = 1.0!
        'Label98
        Me.Label98.Height = 0.1875!
        Me.Label98.HyperLink = Nothing
        Me.Label98.Left = 1.125!
        Me.Label98.Name = "Label98"
        Me.Label98.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label98.Text = "Price in Dollars"
        Me.Label98.Top = 7.08!
        Me.Label98.Width = 1.4375!
        'Label99
        Me.Label99.Height = 0.1875!
        Me.Label99.HyperLink = Nothing
        Me.Label99.Left = 1.125!
        Me.Label99.Name = "Label99"
        Me.Label99.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label99.Text = "Transaction verified as usable in ratio study:"
        Me.Label99.Top = 8.9375!
        Me.Label99.Width = 2.125!
        'Label100
        Me.Label100.Height = 0.1875!
        Me.Label100.HyperLink = Nothing
        Me.Label100.Left = 1.125!
        Me.Label100.Name = "Label100"
        Me.Label100.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label100.Text = "Transaction Number"
        Me.Label100.Top = 8.6875!
        Me.Label100.Width = 1.4375!
        'Label101
        Me.Label101.Height = 0.1875!
        Me.Label101.HyperLink = Nothing
        Me.Label101.Left = 1.125!
        Me.Label101.Name = "Label101"
        Me.Label101.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label101.Text = "Section Number"
        Me.Label101.Top = 5.8125!
        Me.Label101.Width = 1.4375!
        'Label102
        Me.Label102.Height = 0.1875!
        Me.Label102.HyperLink = Nothing
        Me.Label102.Left = 1.125!
        Me.Label102.Name = "Label102"
        Me.Label102.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label102.Text = "Block Number"
        Me.Label102.Top = 4.9375!
        Me.Label102.Width = 1.4375!
        'Label103
        Me.Label103.Height = 0.1875!
        Me.Label103.HyperLink = Nothing
        Me.Label103.Left = 1.125!
        Me.Label103.Name = "Label103"
        Me.Label103.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label103.Text = "Addition Number"
        Me.Label103.Top = 5.1875!
        Me.Label103.Width = 1.4375!
        'Label104
        Me.Label104.Height = 0.1875!
        Me.Label104.HyperLink = Nothing
        Me.Label104.Left = 1.125!
        Me.Label104.Name = "Label104"
        Me.Label104.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label104.Text = "More Land Transferred"
        Me.Label104.Top = 6.77!
        Me.Label104.Width = 1.3125!
        'Label105
        Me.Label105.Height = 0.1875!
        Me.Label105.HyperLink = Nothing
        Me.Label105.Left = 1.125!
        Me.Label105.Name = "Label105"
        Me.Label105.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label105.Text = "Type of Property"
        Me.Label105.Top = 7.6875!
        Me.Label105.Width = 0.9375!
        'Label106
        Me.Label106.Height = 0.1875!
        Me.Label106.HyperLink = Nothing
        Me.Label106.Left = 1.125!
        Me.Label106.Name = "Label106"
        Me.Label106.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label106.Text = "Assessors estimated true & full value for year of sale"
        Me.Label106.Top = 7.375!
        Me.Label106.Width = 2.875!
        'Label107
        Me.Label107.Height = 0.1875!
        Me.Label107.HyperLink = Nothing
        Me.Label107.Left = 1.125!
        Me.Label107.Name = "Label107"
        Me.Label107.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label107.Text = "Range Number"
        Me.Label107.Top = 6.4375!
        Me.Label107.Width = 1.4375!
        'Label108
        Me.Label108.Height = 0.1875!
        Me.Label108.HyperLink = Nothing
        Me.Label108.Left = 1.125!
        Me.Label108.Name = "Label108"
        Me.Label108.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label108.Text = "Township Number"
        Me.Label108.Top = 6.125!
        Me.Label108.Width = 1.4375!
        'Label109
        Me.Label109.Height = 0.1875!
        Me.Label109.HyperLink = Nothing
        Me.Label109.Left = 1.125!
        Me.Label109.Name = "Label109"
        Me.Label109.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label109.Text = "Part of Section"
        Me.Label109.Top = 5.53!
        Me.Label109.Width = 1.4375!
        'Label110
        Me.Label110.Height = 0.1875!
        Me.Label110.HyperLink = Nothing
        Me.Label110.Left = 6.875!
        Me.Label110.Name = "Label110"
        Me.Label110.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label110.Text = "Parcel No."
        Me.Label110.Top = 2.4375!
        Me.Label110.Width = 0.5625!
        'Label111
        Me.Label111.Height = 0.3125!
        Me.Label111.HyperLink = Nothing
        Me.Label111.Left = 6.0!
        Me.Label111.Name = "Label111"
        Me.Label111.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label111.Text = "Transaction is usable in market data bank:"
        Me.Label111.Top = 2.6875!
        Me.Label111.Width = 1.375!
        'Label112
        Me.Label112.Height = 0.1875!
        Me.Label112.HyperLink = Nothing
        Me.Label112.Left = 6.0!
        Me.Label112.Name = "Label112"
        Me.Label112.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label112.Text = "Type of Occupancy"
        Me.Label112.Top = 4.25!
        Me.Label112.Width = 1.4375!
        'Label113
        Me.Label113.Height = 0.1875!
        Me.Label113.HyperLink = Nothing
        Me.Label113.Left = 6.0!
        Me.Label113.Name = "Label113"
        Me.Label113.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label113.Text = "Class of Construction"
        Me.Label113.Top = 4.5625!
        Me.Label113.Width = 1.4375!
        'Label114
        Me.Label114.Height = 0.1875!
        Me.Label114.HyperLink = Nothing
        Me.Label114.Left = 6.0!
        Me.Label114.Name = "Label114"
        Me.Label114.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label114.Text = "Quality of Construction"
        Me.Label114.Top = 4.875!
        Me.Label114.Width = 1.4375!
        'Label115
        Me.Label115.Height = 0.1875!
        Me.Label115.HyperLink = Nothing
        Me.Label115.Left = 6.0!
        Me.Label115.Name = "Label115"
        Me.Label115.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label115.Text = "Year Built"
        Me.Label115.Top = 5.1875!
        Me.Label115.Width = 1.4375!
        'Label116
        Me.Label116.Height = 0.1875!
        Me.Label116.HyperLink = Nothing
        Me.Label116.Left = 6.0!
        Me.Label116.Name = "Label116"
        Me.Label116.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label116.Text = "Model Year"
        Me.Label116.Top = 9.25!
        Me.Label116.Width = 1.4375!
        'Label117
        Me.Label117.Height = 0.1875!
        Me.Label117.HyperLink = Nothing
        Me.Label117.Left = 6.0!
        Me.Label117.Name = "Label117"
        Me.Label117.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label117.Text = "Width"
        Me.Label117.Top = 8.25!
        Me.Label117.Width = 1.4375!
        'Label118
        Me.Label118.Height = 0.1875!
        Me.Label118.HyperLink = Nothing
        Me.Label118.Left = 6.0!
        Me.Label118.Name = "Label118"
        Me.Label118.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label118.Text = "Price Per Unit"
        Me.Label118.Top = 7.125!
        Me.Label118.Width = 1.4375!
        'Label119
        Me.Label119.Height = 0.1875!
        Me.Label119.HyperLink = Nothing
        Me.Label119.Left = 6.0!
        Me.Label119.Name = "Label119"
        Me.Label119.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label119.Text = "Total Sq. Ft. of"
        Me.Label119.Top = 8.75!
        Me.Label119.Width = 1.4375!
        'Label120
        Me.Label120.Height = 0.1875!
        Me.Label120.HyperLink = Nothing
        Me.Label120.Left = 6.0!
        Me.Label120.Name = "Label120"
        Me.Label120.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label120.Text = "Length"
        Me.Label120.Top = 8.5!
        Me.Label120.Width = 1.4375!
        'Label121
        Me.Label121.Height = 0.1875!
        Me.Label121.HyperLink = Nothing
        Me.Label121.Left = 6.0!
        Me.Label121.Name = "Label121"
        Me.Label121.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label121.Text = "Type of Units"
        Me.Label121.Top = 6.8125!
        Me.Label121.Width = 1.4375!
        'Label122
        Me.Label122.Height = 0.1875!
        Me.Label122.HyperLink = Nothing
        Me.Label122.Left = 6.0!
        Me.Label122.Name = "Label122"
        Me.Label122.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label122.Text = "Model"
        Me.Label122.Top = 9.4375!
        Me.Label122.Width = 1.4375!
        'Label123
        Me.Label123.Height = 0.1875!
        Me.Label123.HyperLink = Nothing
        Me.Label123.Left = 6.0!
        Me.Label123.Name = "Label123"
        Me.Label123.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label123.Text = "Number of Units"
        Me.Label123.Top = 6.4375!
        Me.Label123.Width = 1.4375!
        'Label124
        Me.Label124.Height = 0.1875!
        Me.Label124.HyperLink = Nothing
        Me.Label124.Left = 6.0!
        Me.Label124.Name = "Label124"
        Me.Label124.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label124.Text = "Number of Stories"
        Me.Label124.Top = 6.125!
        Me.Label124.Width = 1.4375!
        'Label125
        Me.Label125.Height = 0.1875!
        Me.Label125.HyperLink = Nothing
        Me.Label125.Left = 6.0!
        Me.Label125.Name = "Label125"
        Me.Label125.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label125.Text = "Main Floor Area"
        Me.Label125.Top = 5.8125!
        Me.Label125.Width = 1.4375!
        'Label126
        Me.Label126.Height = 0.1875!
        Me.Label126.HyperLink = Nothing
        Me.Label126.Left = 6.0!
        Me.Label126.Name = "Label126"
        Me.Label126.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label126.Text = "Condition"
        Me.Label126.Top = 5.5!
        Me.Label126.Width = 1.4375!
        'Label127
        Me.Label127.Height = 0.1875!
        Me.Label127.HyperLink = Nothing
        Me.Label127.Left = 6.0!
        Me.Label127.Name = "Label127"
        Me.Label127.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label127.Text = "Manufactured Home"
        Me.Label127.Top = 8.9375!
        Me.Label127.Width = 1.1875!
        'Label128
        Me.Label128.Height = 0.1875!
        Me.Label128.HyperLink = Nothing
        Me.Label128.Left = 4.875!
        Me.Label128.Name = "Label128"
        Me.Label128.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label128.Text = "Commercial Property Data"
        Me.Label128.Top = 3.875!
        Me.Label128.Width = 1.6875!
        'Label129
        Me.Label129.Height = 0.1875!
        Me.Label129.HyperLink = Nothing
        Me.Label129.Left = 4.875!
        Me.Label129.Name = "Label129"
        Me.Label129.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label129.Text = "Manufactured Home Data"
        Me.Label129.Top = 7.875!
        Me.Label129.Width = 2.5625!
        'Label130
        Me.Label130.Height = 0.1875!
        Me.Label130.HyperLink = Nothing
        Me.Label130.Left = 1.875!
        Me.Label130.Name = "Label130"
        Me.Label130.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label130.Text = "(2)"
        Me.Label130.Top = 3.8125!
        Me.Label130.Width = 0.6875!
        'Label131
        Me.Label131.Height = 0.1875!
        Me.Label131.HyperLink = Nothing
        Me.Label131.Left = 2.625!
        Me.Label131.Name = "Label131"
        Me.Label131.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label131.Text = "(3) Confidential"
        Me.Label131.Top = 3.8125!
        Me.Label131.Width = 0.8125!
        'Label132
        Me.Label132.Height = 0.1875!
        Me.Label132.HyperLink = Nothing
        Me.Label132.Left = 1.125!
        Me.Label132.Name = "Label132"
        Me.Label132.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label132.Text = "(1) "
        Me.Label132.Top = 3.8125!
        Me.Label132.Width = 0.6875!
        'Label133
        Me.Label133.Height = 0.1875!
        Me.Label133.HyperLink = Nothing
        Me.Label133.Left = 3.0!
        Me.Label133.Name = "Label133"
        Me.Label133.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label133.Text = "(1) Yes"
        Me.Label133.Top = 6.77!
        Me.Label133.Width = 0.375!
        'Label134
        Me.Label134.Height = 0.1875!
        Me.Label134.HyperLink = Nothing
        Me.Label134.Left = 2.5!
        Me.Label134.Name = "Label134"
        Me.Label134.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label134.Text = "(0) No"
        Me.Label134.Top = 6.77!
        Me.Label134.Width = 0.375!
        'Label72
        Me.Label72.Height = 0.1875!
        Me.Label72.HyperLink = Nothing
        Me.Label72.Left = 2.0!
        Me.Label72.Name = "Label72"
        Me.Label72.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label72.Text = "(1) Agricultural"
        Me.Label72.Top = 7.6875!
        Me.Label72.Width = 0.8125!
        'Label84
        Me.Label84.Height = 0.1875!
        Me.Label84.HyperLink = Nothing
        Me.Label84.Left = 2.75!
        Me.Label84.Name = "Label84"
        Me.Label84.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label84.Text = "(2) Commercial"
        Me.Label84.Top = 7.6875!
        Me.Label84.Width = 0.8125!
        'Label135
        Me.Label135.Height = 0.1875!
        Me.Label135.HyperLink = Nothing
        Me.Label135.Left = 3.625!
        Me.Label135.Name = "Label135"
        Me.Label135.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label135.Text = "(3) Residential"
        Me.Label135.Top = 7.6875!
        Me.Label135.Width = 0.75!
        'Label136
        Me.Label136.Height = 0.1875!
        Me.Label136.HyperLink = Nothing
        Me.Label136.Left = 2.0!
        Me.Label136.Name = "Label136"
        Me.Label136.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label136.Text = "(4) Lakeshore"
        Me.Label136.Top = 7.875!
        Me.Label136.Width = 0.75!
        'Label137
        Me.Label137.Height = 0.1875!
        Me.Label137.HyperLink = Nothing
        Me.Label137.Left = 2.75!
        Me.Label137.Name = "Label137"
        Me.Label137.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label137.Text = "(5) Vacant Lots"
        Me.Label137.Top = 7.875!
        Me.Label137.Width = 0.75!
        'Label138
        Me.Label138.Height = 0.1875!
        Me.Label138.HyperLink = Nothing
        Me.Label138.Left = 3.625!
        Me.Label138.Name = "Label138"
        Me.Label138.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label138.Text = "(6) Mobile homes"
        Me.Label138.Top = 7.875!
        Me.Label138.Width = 0.875!
        'Label139
        Me.Label139.Height = 0.1875!
        Me.Label139.HyperLink = Nothing
        Me.Label139.Left = 7.3125!
        Me.Label139.Name = "Label139"
        Me.Label139.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label139.Text = "(slide out or additions)"
        Me.Label139.Top = 8.9375!
        Me.Label139.Visible = False
        Me.Label139.Width = 0.125!
        'Label140
        Me.Label140.Height = 0.1875!
        Me.Label140.HyperLink = Nothing
        Me.Label140.Left = 3.375!
        Me.Label140.Name = "Label140"
        Me.Label140.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label140.Text = "(3) Telephone"
        Me.Label140.Top = 9.1875!
        Me.Label140.Width = 0.8125!
        'Label141
        Me.Label141.Height = 0.1875!
        Me.Label141.HyperLink = Nothing
        Me.Label141.Left = 2.25!
        Me.Label141.Name = "Label141"
        Me.Label141.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label141.Text = "(1) State"
        Me.Label141.Top = 9.625!
        Me.Label141.Width = 0.4375!
        'Label142
        Me.Label142.Height = 0.1875!
        Me.Label142.HyperLink = Nothing
        Me.Label142.Left = 2.375!
        Me.Label142.Name = "Label142"
        Me.Label142.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label142.Text = "(2) Personally"
        Me.Label142.Top = 9.325!
        Me.Label142.Width = 0.875!
        'Label143
        Me.Label143.Height = 0.1875!
        Me.Label143.HyperLink = Nothing
        Me.Label143.Left = 3.375!
        Me.Label143.Name = "Label143"
        Me.Label143.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label143.Text = "(3) Local"
        Me.Label143.Top = 9.625!
        Me.Label143.Width = 0.5!
        'Label144
        Me.Label144.Height = 0.1875!
        Me.Label144.HyperLink = Nothing
        Me.Label144.Left = 2.75!
        Me.Label144.Name = "Label144"
        Me.Label144.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label144.Text = "(2) County"
        Me.Label144.Top = 9.625!
        Me.Label144.Width = 0.5625!
        'Label145
        Me.Label145.Height = 0.1875!
        Me.Label145.HyperLink = Nothing
        Me.Label145.Left = 2.25!
        Me.Label145.Name = "Label145"
        Me.Label145.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label145.Text = "(3) Change"
        Me.Label145.Top = 9.8125!
        Me.Label145.Width = 0.625!
        'Label146
        Me.Label146.Height = 0.1875!
        Me.Label146.HyperLink = Nothing
        Me.Label146.Left = 1.75!
        Me.Label146.Name = "Label146"
        Me.Label146.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label146.Text = "(2) Add"
        Me.Label146.Top = 9.8125!
        Me.Label146.Width = 0.4375!
        'Label147
        Me.Label147.Height = 0.1875!
        Me.Label147.HyperLink = Nothing
        Me.Label147.Left = 2.375!
        Me.Label147.Name = "Label147"
        Me.Label147.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label147.Text = "(1) Correspondence"
        Me.Label147.Top = 9.192!
        Me.Label147.Width = 0.9375!
        'Label148
        Me.Label148.Height = 0.1875!
        Me.Label148.HyperLink = Nothing
        Me.Label148.Left = 3.375!
        Me.Label148.Name = "Label148"
        Me.Label148.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label148.Text = "(4) __________"
        Me.Label148.Top = 9.325!
        Me.Label148.Width = 0.8125!
        'Label149
        Me.Label149.Height = 0.1875!
        Me.Label149.HyperLink = Nothing
        Me.Label149.Left = 1.5!
        Me.Label149.Name = "Label149"
        Me.Label149.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label149.Text = "(2) No. Remove from study."
        Me.Label149.Top = 9.11!
        Me.Label149.Width = 2.4375!
        'Label150
        Me.Label150.Height = 0.1875!
        Me.Label150.HyperLink = Nothing
        Me.Label150.Left = 1.125!
        Me.Label150.Name = "Label150"
        Me.Label150.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label150.Text = "(1) Yes"
        Me.Label150.Top = 9.11!
        Me.Label150.Width = 0.375!
        'Label151
        Me.Label151.Height = 0.1875!
        Me.Label151.HyperLink = Nothing
        Me.Label151.Left = 6.0!
        Me.Label151.Name = "Label151"
        Me.Label151.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label151.Text = "(1) Yes"
        Me.Label151.Top = 3.0!
        Me.Label151.Width = 0.375!
        'Label152
        Me.Label152.Height = 0.1875!
        Me.Label152.HyperLink = Nothing
        Me.Label152.Left = 2.25!
        Me.Label152.Name = "Label152"
        Me.Label152.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label152.Text = "(2) Townships"
        Me.Label152.Top = 8.0625!
        Me.Label152.Width = 0.8125!
        'Label153
        Me.Label153.Height = 0.1875!
        Me.Label153.HyperLink = Nothing
        Me.Label153.Left = 1.75!
        Me.Label153.Name = "Label153"
        Me.Label153.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label153.Text = "(1) Cities"
        Me.Label153.Top = 8.0625!
        Me.Label153.Width = 0.5!
        'Label154
        Me.Label154.Height = 0.1875!
        Me.Label154.HyperLink = Nothing
        Me.Label154.Left = 6.4375!
        Me.Label154.Name = "Label154"
        Me.Label154.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label154.Text = "(2) No"
        Me.Label154.Top = 3.0!
        Me.Label154.Width = 0.375!
        'Label155
        Me.Label155.Height = 0.1875!
        Me.Label155.HyperLink = Nothing
        Me.Label155.Left = 1.125!
        Me.Label155.Name = "Label155"
        Me.Label155.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label155.Text = "(If unplatted and less than 1 acre - enter 1 acre)"
        Me.Label155.Top = 8.4375!
        Me.Label155.Width = 2.3125!
        'Label156
        Me.Label156.Height = 0.1875!
        Me.Label156.HyperLink = Nothing
        Me.Label156.Left = 1.625!
        Me.Label156.Name = "Label156"
        Me.Label156.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label156.Text = "(Drop the fractional acre)"
        Me.Label156.Top = 8.3125!
        Me.Label156.Width = 1.25!
        'Label157
        Me.Label157.Height = 0.25!
        Me.Label157.HyperLink = Nothing
        Me.Label157.Left = 7.1875!
        Me.Label157.Name = "Label157"
        Me.Label157.Style = "font-family: Times New Roman; font-size: 6pt; font-weight: bold; text-align: cente" & _
            "r; ddo-char-set: 0"
        Me.Label157.Text = "24772(07/09)"
        Me.Label157.Top = 10.0625!
        Me.Label157.Width = 0.3125!
        'txtLegal1
        Me.txtLegal1.CanGrow = False
        Me.txtLegal1.Height = 0.156!
        Me.txtLegal1.Left = 0.7079999!
        Me.txtLegal1.Name = "txtLegal1"
        Me.txtLegal1.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; white-space: " & _
            "nowrap; ddo-char-set: 0"
        Me.txtLegal1.Text = Nothing
        Me.txtLegal1.Top = 0.437!
        Me.txtLegal1.Visible = False
        Me.txtLegal1.Width = 0.5415001!
        'txtLegal2
        Me.txtLegal2.CanGrow = False
        Me.txtLegal2.Height = 0.156!
        Me.txtLegal2.Left = 0.7079999!
        Me.txtLegal2.Name = "txtLegal2"
        Me.txtLegal2.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; white-space: " & _
            "nowrap; ddo-char-set: 0"
        Me.txtLegal2.Text = Nothing
        Me.txtLegal2.Top = 0.562!
        Me.txtLegal2.Visible = False
        Me.txtLegal2.Width = 0.5415001!
        'txtLegal3
        Me.txtLegal3.CanGrow = False
        Me.txtLegal3.Height = 0.156!
        Me.txtLegal3.Left = 0.7079999!
        Me.txtLegal3.Name = "txtLegal3"
        Me.txtLegal3.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; white-space: " & _
            "nowrap; ddo-char-set: 0"
        Me.txtLegal3.Text = Nothing
        Me.txtLegal3.Top = 0.687!
        Me.txtLegal3.Visible = False
        Me.txtLegal3.Width = 0.5415001!
        'lblAttached
        Me.lblAttached.Height = 0.125!
        Me.lblAttached.HyperLink = Nothing
        Me.lblAttached.Left = 5.75!
        Me.lblAttached.Name = "lblAttached"
        Me.lblAttached.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set:" & _
            " 0"
        Me.lblAttached.Text = "* * * SEE ATTACHED * * *"
        Me.lblAttached.Top = 0.687!
        Me.lblAttached.Visible = False
        Me.lblAttached.Width = 1.5!
        'txtDocID
        Me.txtDocID.DataField = "DocID"
        Me.txtDocID.Height = 0.125!
        Me.txtDocID.Left = 2.625!
        Me.txtDocID.Name = "txtDocID"
        Me.txtDocID.Text = "TextBox1"
        Me.txtDocID.Top = 2.0!
        Me.txtDocID.Visible = False
        Me.txtDocID.Width = 0.25!
        'txtLegal4
        Me.txtLegal4.CanGrow = False
        Me.txtLegal4.Height = 0.125!
        Me.txtLegal4.Left = 4.188!
        Me.txtLegal4.Name = "txtLegal4"
        Me.txtLegal4.Style = "font-family: Courier New; font-size: 8.25pt; font-weight: bold; text-align: cente" & _
            "r; white-space: nowrap; ddo-char-set: 0"
        Me.txtLegal4.Text = Nothing
        Me.txtLegal4.Top = 1.437!
        Me.txtLegal4.Width = 3.312!
        'txtCounty
        Me.txtCounty.CanGrow = False
        Me.txtCounty.Height = 0.1875!
        Me.txtCounty.Left = 0.875!
        Me.txtCounty.Name = "txtCounty"
        Me.txtCounty.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align: " & _
            "bottom; white-space: nowrap; ddo-char-set: 0"
        Me.txtCounty.Text = Nothing
        Me.txtCounty.Top = 1.1875!
        Me.txtCounty.Width = 2.25!
        'Line1
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.875!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 1.375!
        Me.Line1.Width = 1.6875!
        Me.Line1.X1 = 0.875!
        Me.Line1.X2 = 2.5625!
        Me.Line1.Y1 = 1.375!
        Me.Line1.Y2 = 1.375!
        'Label5
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.25!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label5.Text = "County of"
        Me.Label5.Top = 1.1875!
        Me.Label5.Width = 0.5625!
        'Label6
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 3.1875!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label6.Text = "For the month of"
        Me.Label6.Top = 1.1875!
        Me.Label6.Width = 1.0!
        'Line2
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 4.1875!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 1.375!
        Me.Line2.Width = 1.1875!
        Me.Line2.X1 = 4.1875!
        Me.Line2.X2 = 5.375!
        Me.Line2.Y1 = 1.375!
        Me.Line2.Y2 = 1.375!
        'txtMonth
        Me.txtMonth.DataField = "recorddatetime"
        Me.txtMonth.Height = 0.1875!
        Me.txtMonth.Left = 4.25!
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.OutputFormat = resources.GetString("txtMonth.OutputFormat")
        Me.txtMonth.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: righ" & _
            "t; vertical-align: bottom; ddo-char-set: 0"
        Me.txtMonth.Text = Nothing
        Me.txtMonth.Top = 1.1875!
        Me.txtMonth.Width = 1.125!
        'Label7
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 5.4375!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label7.Text = ",  20"
        Me.Label7.Top = 1.1875!
        Me.Label7.Width = 0.3125!
        'Line3
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 5.6875!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 1.375!
        Me.Line3.Width = 0.3125!
        Me.Line3.X1 = 5.6875!
        Me.Line3.X2 = 6.0!
        Me.Line3.Y1 = 1.375!
        Me.Line3.Y2 = 1.375!
        'txtYear
        Me.txtYear.DataField = "recorddatetime"
        Me.txtYear.Height = 0.1875!
        Me.txtYear.Left = 5.75!
        Me.txtYear.Name = "txtYear"
        Me.txtYear.OutputFormat = resources.GetString("txtYear.OutputFormat")
        Me.txtYear.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align: b" & _
            "ottom; ddo-char-set: 0"
        Me.txtYear.Text = Nothing
        Me.txtYear.Top = 1.1875!
        Me.txtYear.Width = 0.25!
        'Label8
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 6.0625!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align: b" & _
            "ottom; ddo-char-set: 0"
        Me.Label8.Text = "Sheet No."
        Me.Label8.Top = 1.1875!
        Me.Label8.Width = 0.5625!
        'Line4
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 6.6875!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.375!
        Me.Line4.Width = 0.625!
        Me.Line4.X1 = 6.6875!
        Me.Line4.X2 = 7.3125!
        Me.Line4.Y1 = 1.375!
        Me.Line4.Y2 = 1.375!
        'txtSheet
        Me.txtSheet.DataField = "SheetNumber"
        Me.txtSheet.Height = 0.1875!
        Me.txtSheet.Left = 6.6875!
        Me.txtSheet.Name = "txtSheet"
        Me.txtSheet.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: cente" & _
            "r; vertical-align: bottom; ddo-char-set: 0"
        Me.txtSheet.Text = Nothing
        Me.txtSheet.Top = 1.1875!
        Me.txtSheet.Width = 0.625!
        'Shape19
        Me.Shape19.Height = 0.17!
        Me.Shape19.Left = 3.875!
        Me.Shape19.Name = "Shape19"
        Me.Shape19.RoundingRadius = 9.999999!
        Me.Shape19.Top = 6.375!
        Me.Shape19.Visible = False
        Me.Shape19.Width = 0.3!
        'Label3
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.6875!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 11.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label3.Text = "Report Of The County Recorder - Schedule Bmh"
        Me.Label3.Top = 0.75!
        Me.Label3.Width = 3.9375!
        'Label2
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 1.6875!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 11.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label2.Text = "State Board of Equalization"
        Me.Label2.Top = 0.5625!
        Me.Label2.Width = 3.9375!
        'Label1
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 1.6875!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 11.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label1.Text = "North Dakota Office of State Tax Commissioner"
        Me.Label1.Top = 0.375!
        Me.Label1.Width = 3.9375!
        'Label4
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label4.Text = "Manufactured Home Full Consideration Reported on Face of Affidavit of Affixation"
        Me.Label4.Top = 0.9375!
        Me.Label4.Width = 7.4375!
        'Label158
        Me.Label158.Height = 0.1875!
        Me.Label158.HyperLink = Nothing
        Me.Label158.Left = 0.125!
        Me.Label158.Name = "Label158"
        Me.Label158.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label158.Text = "Grantor:"
        Me.Label158.Top = 0.0!
        Me.Label158.Width = 0.5625!
        'Label159
        Me.Label159.Height = 0.1875!
        Me.Label159.HyperLink = Nothing
        Me.Label159.Left = 0.125!
        Me.Label159.Name = "Label159"
        Me.Label159.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label159.Text = "Grantee:"
        Me.Label159.Top = 0.1875!
        Me.Label159.Width = 0.5625!
        'txtGrantor
        Me.txtGrantor.DataField = "Grantor"
        Me.txtGrantor.Height = 0.1875!
        Me.txtGrantor.Left = 0.625!
        Me.txtGrantor.Name = "txtGrantor"
        Me.txtGrantor.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.txtGrantor.Text = "TextBox1"
        Me.txtGrantor.Top = 0.0!
        Me.txtGrantor.Width = 4.8125!
        'txtGrantee
        Me.txtGrantee.DataField = "Grantee"
        Me.txtGrantee.Height = 0.1875!
        Me.txtGrantee.Left = 0.625!
        Me.txtGrantee.Name = "txtGrantee"
        Me.txtGrantee.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.txtGrantee.Text = "TextBox1"
        Me.txtGrantee.Top = 0.1875!
        Me.txtGrantee.Width = 4.8125!
        'txtJurisCode
        Me.txtJurisCode.Height = 0.1875!
        Me.txtJurisCode.Left = 6.75!
        Me.txtJurisCode.Name = "txtJurisCode"
        Me.txtJurisCode.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.txtJurisCode.Text = Nothing
        Me.txtJurisCode.Top = 0.0!
        Me.txtJurisCode.Width = 0.6875!
        'txtAssessorNumber
        Me.txtAssessorNumber.Height = 0.1875!
        Me.txtAssessorNumber.Left = 5.125!
        Me.txtAssessorNumber.Name = "txtAssessorNumber"
        Me.txtAssessorNumber.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: cen" & _
            "ter; ddo-char-set: 0"
        Me.txtAssessorNumber.Text = Nothing
        Me.txtAssessorNumber.Top = 2.375!
        Me.txtAssessorNumber.Width = 1.625!
        'txtAssessorList
        Me.txtAssessorList.Height = 0.1875!
        Me.txtAssessorList.Left = 4.3125!
        Me.txtAssessorList.Name = "txtAssessorList"
        Me.txtAssessorList.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: cen" & _
            "ter; ddo-char-set: 0"
        Me.txtAssessorList.Text = Nothing
        Me.txtAssessorList.Top = 3.375!
        Me.txtAssessorList.Width = 3.125!
        'txtMoreAssessor
        Me.txtMoreAssessor.Height = 0.1875!
        Me.txtMoreAssessor.Left = 4.3125!
        Me.txtMoreAssessor.Name = "txtMoreAssessor"
        Me.txtMoreAssessor.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set:" & _
            " 0"
        Me.txtMoreAssessor.Text = Nothing
        Me.txtMoreAssessor.Top = 3.5625!
        Me.txtMoreAssessor.Width = 3.125!
        'txtAddAssessor
        Me.txtAddAssessor.Height = 0.1875!
        Me.txtAddAssessor.Left = 5.125!
        Me.txtAddAssessor.Name = "txtAddAssessor"
        Me.txtAddAssessor.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set:" & _
            " 0"
        Me.txtAddAssessor.Text = Nothing
        Me.txtAddAssessor.Top = 3.1875!
        Me.txtAddAssessor.Width = 2.3125!
        'Label160
        Me.Label160.Height = 0.1875!
        Me.Label160.HyperLink = Nothing
        Me.Label160.Left = 6.0!
        Me.Label160.Name = "Label160"
        Me.Label160.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label160.Text = "Make"
        Me.Label160.Top = 9.6875!
        Me.Label160.Width = 1.4375!
        'Line52
        Me.Line52.Height = 0.0!
        Me.Line52.Left = 5.125!
        Me.Line52.LineWeight = 1.0!
        Me.Line52.Name = "Line52"
        Me.Line52.Top = 9.875!
        Me.Line52.Width = 0.8125!
        Me.Line52.X1 = 5.125!
        Me.Line52.X2 = 5.9375!
        Me.Line52.Y1 = 9.875!
        Me.Line52.Y2 = 9.875!
        'Label161
        Me.Label161.Height = 0.188!
        Me.Label161.HyperLink = Nothing
        Me.Label161.Left = 4.875!
        Me.Label161.Name = "Label161"
        Me.Label161.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: " & _
            "bottom; ddo-char-set: 0"
        Me.Label161.Text = "42."
        Me.Label161.Top = 9.6875!
        Me.Label161.Width = 0.25!
        'txtLegalAll
        Me.txtLegalAll.CanGrow = False
        Me.txtLegalAll.Height = 0.657!
        Me.txtLegalAll.Left = 3.187!
        Me.txtLegalAll.Name = "txtLegalAll"
        Me.txtLegalAll.Style = "font-family: Courier New; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.txtLegalAll.Text = Nothing
        Me.txtLegalAll.Top = 1.562!
        Me.txtLegalAll.Width = 4.250001!
        'PageFooter1
        Me.PageFooter1.Height = 0.0!
        Me.PageFooter1.Name = "PageFooter1"
        'rptScheduleBmh
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.25!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.25!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Custom
        Me.PageSettings.PaperName = "Custom paper"
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ital" & _
                    "ic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConsideration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label83, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label85, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label87, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label93, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label94, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label95, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label96, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label97, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label98, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label99, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label101, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label102, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label103, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label104, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label105, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label106, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label107, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label108, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label109, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label110, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label111, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label112, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label113, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label114, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label115, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label116, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label117, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label118, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label119, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label120, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label121, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label126, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label127, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label128, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label129, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label131, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label132, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label133, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label134, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label135, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label136, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label137, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label138, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label139, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label140, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label142, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label143, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label144, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label145, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label146, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label147, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label148, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label149, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label150, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label151, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label153, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label157, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegal1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegal2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegal3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAttached, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegal4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCounty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrantor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJurisCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessorNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessorList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMoreAssessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddAssessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegalAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
    ' The controls InitializeComponent creates.
    Friend WithEvents Label17 As DataDynamics.ActiveReports.Label
    Friend WithEvents Shape2 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Label18 As DataDynamics.ActiveReports.Label
    Friend WithEvents Shape3 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Label16 As DataDynamics.ActiveReports.Label
    Friend WithEvents Shape1 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Label19 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label20 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtCode As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Label21 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label22 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label23 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label24 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label25 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label26 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label27 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label28 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label29 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label30 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label31 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label32 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label33 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label35 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label36 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label37 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label38 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label39 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label40 As DataDynamics.ActiveReports.Label
    Friend WithEvents Line5 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line6 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line7 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line8 As DataDynamics.ActiveReports.Line
    Friend WithEvents Label9 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label10 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label11 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label12 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label13 As DataDynamics.ActiveReports.Label
    Friend WithEvents Line9 As DataDynamics.ActiveReports.Line
    Friend WithEvents Label14 As DataDynamics.ActiveReports.Label
    Friend WithEvents Line10 As DataDynamics.ActiveReports.Line
    Friend WithEvents Label15 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtDate As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtConsideration As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtDocNumber As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Shape4 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape5 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape6 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape7 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape8 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape9 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape10 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape11 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape12 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape13 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape14 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape15 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape16 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape17 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape18 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape20 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape21 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape22 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape23 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape24 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape25 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Label34 As DataDynamics.ActiveReports.Label
    Friend WithEvents Line11 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line12 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line13 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line14 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line15 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line16 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line17 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line18 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line19 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line20 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line21 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line22 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line23 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line24 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line25 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line26 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line27 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line28 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line29 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line30 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line31 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line32 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line33 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line34 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line35 As DataDynamics.ActiveReports.Line
    Friend WithEvents Label41 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label42 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label43 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label44 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label45 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label46 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label47 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label48 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label49 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label50 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label51 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label52 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label53 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label54 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label55 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label56 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label57 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label58 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label59 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label60 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label61 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label62 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label63 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label64 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label65 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label66 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label67 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label68 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label69 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label70 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label71 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label73 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label74 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label75 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label76 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label77 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label78 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label79 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label80 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label81 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label82 As DataDynamics.ActiveReports.Label
    Friend WithEvents Line36 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line37 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line38 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line39 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line40 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line41 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line42 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line43 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line44 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line45 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line46 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line47 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line48 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line49 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line50 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line51 As DataDynamics.ActiveReports.Line
    Friend WithEvents Label83 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label85 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label86 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label87 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label88 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label89 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label90 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label91 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label92 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label93 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label94 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label95 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label96 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label97 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label98 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label99 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label100 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label101 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label102 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label103 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label104 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label105 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label106 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label107 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label108 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label109 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label110 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label111 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label112 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label113 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label114 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label115 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label116 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label117 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label118 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label119 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label120 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label121 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label122 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label123 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label124 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label125 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label126 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label127 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label128 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label129 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label130 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label131 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label132 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label133 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label134 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label72 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label84 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label135 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label136 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label137 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label138 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label139 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label140 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label141 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label142 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label143 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label144 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label145 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label146 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label147 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label148 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label149 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label150 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label151 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label152 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label153 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label154 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label155 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label156 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label157 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblAttached As DataDynamics.ActiveReports.Label
    Friend WithEvents txtLegal4 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Line1 As DataDynamics.ActiveReports.Line
    Friend WithEvents Label5 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label6 As DataDynamics.ActiveReports.Label
    Friend WithEvents Line2 As DataDynamics.ActiveReports.Line
    Friend WithEvents txtMonth As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Label7 As DataDynamics.ActiveReports.Label
    Friend WithEvents Line3 As DataDynamics.ActiveReports.Line
    Friend WithEvents txtYear As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Label8 As DataDynamics.ActiveReports.Label
    Friend WithEvents Line4 As DataDynamics.ActiveReports.Line
    Friend WithEvents txtSheet As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Shape19 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Label3 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label2 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label1 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label4 As DataDynamics.ActiveReports.Label
End Class
