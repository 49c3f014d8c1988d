Imports ZALLALOR.CommonConst.SystemConst
Imports ZALLALOR.CommonConst.FormNameConst
Imports Belsara.ElTabelle

Namespace ZALLALOR
Partial Public Class ApplicationSummary
    Inherits WorkPageFormBase

#Region " アプリケーション メインフォーム Windows フォーム デザイナで生成されたコード "

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationSummary))
        Me._tabControl = New System.Windows.Forms.TabControl
        Me._pageDefault = New System.Windows.Forms.TabPage
        Me._scrollPanel = New System.Windows.Forms.Panel
        Me._longTermDateGroupBox = New System.Windows.Forms.GroupBox
        Me._scheduledApplicationDate = New System.Windows.Forms.DateTimePicker
        Me._scheduledApplicationDateLabel = New System.Windows.Forms.Label
        Me._longTermConstructionStartDate = New System.Windows.Forms.DateTimePicker
        Me.__longTermConstructionStartDateLabel = New System.Windows.Forms.Label
        Me._headerLabel9 = New System.Windows.Forms.Label
        Me._longTermPanel = New System.Windows.Forms.Panel
        Me._nonLongTermRadioButton = New System.Windows.Forms.RadioButton
        Me._longTermRadioButton = New System.Windows.Forms.RadioButton
        Me._evaluationCheckPanel = New System.Windows.Forms.Panel
        Me._evaluationAllUnCheckButton = New System.Windows.Forms.Button
        Me._evaluationAllCheckButton = New System.Windows.Forms.Button
        Me._evaluationNotePanel = New System.Windows.Forms.Panel
        Me._evaluationThermaiColorLabel = New System.Windows.Forms.Label
        Me._evaluationThermalLabel = New System.Windows.Forms.Label
        Me._evaluationNotesColorLabel = New System.Windows.Forms.Label
        Me._evaluationNotesLabel = New System.Windows.Forms.Label
        Me._evaluatItemSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._headerLabel6 = New System.Windows.Forms.Label
        Me._specifiedSubstanceGroupBox = New System.Windows.Forms.GroupBox
        Me._specifiedSubstanceLabel2 = New System.Windows.Forms.Label
        Me._specifiedSubstanceFormLabel = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me._specifiedSubstanceLabel1 = New System.Windows.Forms.Label
        Me._specifiedSubstanceCheckBox4 = New System.Windows.Forms.CheckBox
        Me._specifiedSubstanceCheckBox3 = New System.Windows.Forms.CheckBox
        Me._measureCheckBox = New System.Windows.Forms.CheckBox
        Me._specifiedSubstanceCheckBox2 = New System.Windows.Forms.CheckBox
        Me._notMeasureCheckBox = New System.Windows.Forms.CheckBox
        Me._specifiedSubstanceCheckBox1 = New System.Windows.Forms.CheckBox
        Me._constructionPanePanel = New System.Windows.Forms.Panel
        Me._liquefyInfoProvideGroupBox = New System.Windows.Forms.GroupBox
        Me._liquefyInfoProvideGroupBox2 = New System.Windows.Forms.GroupBox
        Me._liquefyInfoRadioButton2 = New System.Windows.Forms.RadioButton
        Me._liquefyInfoRadioButton1 = New System.Windows.Forms.RadioButton
        Me._liqueInfoUnOfferRadioButton = New System.Windows.Forms.RadioButton
        Me._liqueInfoOfferRadioButton = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me._headerLabel7 = New System.Windows.Forms.Label
        Me._manager = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._contractor = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._headerLabel8 = New System.Windows.Forms.Label
        Me._referManager = New System.Windows.Forms.Button
        Me._referContractor = New System.Windows.Forms.Button
        Me._registManager = New System.Windows.Forms.Button
        Me._registContractor = New System.Windows.Forms.Button
        Me.Label49 = New System.Windows.Forms.Label
        Me._copyAgToDe = New System.Windows.Forms.Button
        Me._copyApToCl = New System.Windows.Forms.Button
        Me._scrollFooter = New System.Windows.Forms.Label
        Me._headerLabel5 = New System.Windows.Forms.Label
        Me._headerLabel4 = New System.Windows.Forms.Label
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._designer = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._memo = New System.Windows.Forms.TextBox
        Me._registDesigner = New System.Windows.Forms.Button
        Me._referDesigner = New System.Windows.Forms.Button
        Me._registClient = New System.Windows.Forms.Button
        Me._referClient = New System.Windows.Forms.Button
        Me._client = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._registAgent = New System.Windows.Forms.Button
        Me._referAgent = New System.Windows.Forms.Button
        Me._agent = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._registApplicant = New System.Windows.Forms.Button
        Me._referApplicant = New System.Windows.Forms.Button
        Me._applicant = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._pageApplicant = New System.Windows.Forms.TabPage
        Me._scrollPanelApplicants = New System.Windows.Forms.Panel
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me._transfer5 = New System.Windows.Forms.CheckBox
        Me._transfer4 = New System.Windows.Forms.CheckBox
        Me._transfer3 = New System.Windows.Forms.CheckBox
        Me._transfer2 = New System.Windows.Forms.CheckBox
        Me._transfer1 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._scrollFooterApplicants = New System.Windows.Forms.Label
        Me._applicantsPart5 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._applicantsMemo = New System.Windows.Forms.TextBox
        Me._applicantsPart4 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._headerLabelApplicantsPart6 = New System.Windows.Forms.Label
        Me._applicantsPart3 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._applicantsPart2 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._applicantsPart1 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._headerLabelApplicantsPart5 = New System.Windows.Forms.Label
        Me._headerLabelApplicantsPart4 = New System.Windows.Forms.Label
        Me._headerLabelApplicantsPart3 = New System.Windows.Forms.Label
        Me._headerLabelApplicantsPart2 = New System.Windows.Forms.Label
        Me._headerLabelApplicantsPart1 = New System.Windows.Forms.Label
        Me._registApplicantsPart5 = New System.Windows.Forms.Button
        Me._referApplicantsPart5 = New System.Windows.Forms.Button
        Me._registApplicantsPart4 = New System.Windows.Forms.Button
        Me._referApplicantsPart4 = New System.Windows.Forms.Button
        Me._registApplicantsPart3 = New System.Windows.Forms.Button
        Me._referApplicantsPart3 = New System.Windows.Forms.Button
        Me._registApplicantsPart2 = New System.Windows.Forms.Button
        Me._referApplicantsPart2 = New System.Windows.Forms.Button
        Me._registApplicantsPart1 = New System.Windows.Forms.Button
        Me._referApplicantsPart1 = New System.Windows.Forms.Button
        Me._pageClient = New System.Windows.Forms.TabPage
        Me._scrollPanelClients = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._scrollFooterClients = New System.Windows.Forms.Label
        Me._clientsPart5 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._clientsPart4 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._clientsPart3 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._clientsPart2 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._clientsPart1 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._headerLabelClientsPart6 = New System.Windows.Forms.Label
        Me._headerLabelClientsPart5 = New System.Windows.Forms.Label
        Me._headerLabelClientsPart4 = New System.Windows.Forms.Label
        Me._headerLabelClientsPart3 = New System.Windows.Forms.Label
        Me._headerLabelClientsPart2 = New System.Windows.Forms.Label
        Me._headerLabelClientsPart1 = New System.Windows.Forms.Label
        Me._clientsMemo = New System.Windows.Forms.TextBox
        Me._registClientsPart5 = New System.Windows.Forms.Button
        Me._referClientsPart5 = New System.Windows.Forms.Button
        Me._registAgentsPart4 = New System.Windows.Forms.Button
        Me._referAgentsPart4 = New System.Windows.Forms.Button
        Me._registClientsPart3 = New System.Windows.Forms.Button
        Me._referClientsPart3 = New System.Windows.Forms.Button
        Me._registClientsPart2 = New System.Windows.Forms.Button
        Me._referClientsPart2 = New System.Windows.Forms.Button
        Me._registClientsPart1 = New System.Windows.Forms.Button
        Me._referClientsPart1 = New System.Windows.Forms.Button
        Me._pageDesigner = New System.Windows.Forms.TabPage
        Me._scrollPanelDesigners = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me._scrollFooterDesigners = New System.Windows.Forms.Label
        Me._designersPart5 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._designersPart4 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._designersPart3 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._designersPart2 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._designersPart1 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._headerLabelDesignersPart6 = New System.Windows.Forms.Label
        Me._headerLabelDesignersPart5 = New System.Windows.Forms.Label
        Me._headerLabelDesignersPart4 = New System.Windows.Forms.Label
        Me._headerLabelDesignersPart3 = New System.Windows.Forms.Label
        Me._headerLabelDesignersPart2 = New System.Windows.Forms.Label
        Me._headerLabelDesignersPart1 = New System.Windows.Forms.Label
        Me._registDesignersPart5 = New System.Windows.Forms.Button
        Me._referDesignersPart5 = New System.Windows.Forms.Button
        Me._registDesignersPart4 = New System.Windows.Forms.Button
        Me._referDesignersPart4 = New System.Windows.Forms.Button
        Me._registDesignersPart3 = New System.Windows.Forms.Button
        Me._referDesignersPart3 = New System.Windows.Forms.Button
        Me._registDesignersPart2 = New System.Windows.Forms.Button
        Me._referDesignersPart2 = New System.Windows.Forms.Button
        Me._designersMemo = New System.Windows.Forms.TextBox
        Me._registDesignersPart1 = New System.Windows.Forms.Button
        Me._referDesignersPart1 = New System.Windows.Forms.Button
        Me._pageManager = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me._scrollPanelManagers = New System.Windows.Forms.Panel
        Me._registManagersPart5 = New System.Windows.Forms.Button
        Me._referManagersPart5 = New System.Windows.Forms.Button
        Me._registManagersPart4 = New System.Windows.Forms.Button
        Me._referManagersPart4 = New System.Windows.Forms.Button
        Me._registManagersPart3 = New System.Windows.Forms.Button
        Me._referManagersPart3 = New System.Windows.Forms.Button
        Me._registManagersPart2 = New System.Windows.Forms.Button
        Me._referManagersPart2 = New System.Windows.Forms.Button
        Me._registManagersPart1 = New System.Windows.Forms.Button
        Me._referManagersPart1 = New System.Windows.Forms.Button
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me._managersPart5 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._managersPart4 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._managersPart3 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._managersPart2 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._managersPart1 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._headerLabelManagersPart6 = New System.Windows.Forms.Label
        Me._headerLabelManagersPart5 = New System.Windows.Forms.Label
        Me._headerLabelManagersPart4 = New System.Windows.Forms.Label
        Me._headerLabelManagersPart3 = New System.Windows.Forms.Label
        Me._headerLabelManagersPart2 = New System.Windows.Forms.Label
        Me._headerLabelManagersPart1 = New System.Windows.Forms.Label
        Me._managersMemo = New System.Windows.Forms.TextBox
        Me._pageContractor = New System.Windows.Forms.TabPage
        Me._scrollPanelConstractors = New System.Windows.Forms.Panel
        Me._registContractorPart5 = New System.Windows.Forms.Button
        Me._referContractorPart5 = New System.Windows.Forms.Button
        Me._registContractorPart4 = New System.Windows.Forms.Button
        Me._referContractorPart4 = New System.Windows.Forms.Button
        Me._registContractorPart3 = New System.Windows.Forms.Button
        Me._referContractorPart3 = New System.Windows.Forms.Button
        Me._registContractorPart2 = New System.Windows.Forms.Button
        Me._referContractorPart2 = New System.Windows.Forms.Button
        Me._registContractorPart1 = New System.Windows.Forms.Button
        Me._referContractorPart1 = New System.Windows.Forms.Button
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me._contractorPart5 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._contractorPart4 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._contractorPart3 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._contractorPart2 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._contractorPart1 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.Label10 = New System.Windows.Forms.Label
        Me._contractorsScrollMargin = New System.Windows.Forms.Label
        Me._headerLabelContractorsPart6 = New System.Windows.Forms.Label
        Me._headerLabelContractorsPart5 = New System.Windows.Forms.Label
        Me._headerLabelContractorsPart4 = New System.Windows.Forms.Label
        Me._headerLabelContractorsPart3 = New System.Windows.Forms.Label
        Me._headerLabelContractorsPart2 = New System.Windows.Forms.Label
        Me._headerLabelContractorsPart1 = New System.Windows.Forms.Label
        Me._contractorsMemo = New System.Windows.Forms.TextBox
        Me._pagePowerOfAttorney = New System.Windows.Forms.TabPage
        Me._scrollPanelAttorneys = New System.Windows.Forms.Panel
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me._applicantCompanyLabel = New System.Windows.Forms.Label
        Me._applicantAddressLabel = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me._applicantNameLabel = New System.Windows.Forms.Label
        Me._inputDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me._proxyNameLabel = New System.Windows.Forms.Label
        Me._proxyCompanyLabel = New System.Windows.Forms.Label
        Me._buildingAddressLabel = New System.Windows.Forms.Label
        Me.Label150 = New System.Windows.Forms.Label
        Me.Label156 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label169 = New System.Windows.Forms.Label
        Me._buildingNameLabel = New System.Windows.Forms.Label
        Me.Label166 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me._changeBuildHouseCheckBox = New System.Windows.Forms.CheckBox
        Me._buildHouseCheckBox = New System.Windows.Forms.CheckBox
        Me._designHouseCheckBox = New System.Windows.Forms.CheckBox
        Me._changeDesignHouseCheckBox = New System.Windows.Forms.CheckBox
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label148 = New System.Windows.Forms.Label
        Me.tipsForSummary = New System.Windows.Forms.ToolTip(Me.components)
        Me._applicationDate = New System.Windows.Forms.DateTimePicker
        Me._applicationDateLabel = New System.Windows.Forms.Label
        Me._makeAttorneysPrecautionButton = New System.Windows.Forms.Button
        Me._tabControl.SuspendLayout()
        Me._pageDefault.SuspendLayout()
        Me._scrollPanel.SuspendLayout()
        Me._longTermDateGroupBox.SuspendLayout()
        Me._longTermPanel.SuspendLayout()
        Me._evaluationCheckPanel.SuspendLayout()
        Me._evaluationNotePanel.SuspendLayout()
        CType(Me._evaluatItemSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._specifiedSubstanceGroupBox.SuspendLayout()
        Me._constructionPanePanel.SuspendLayout()
        Me._liquefyInfoProvideGroupBox.SuspendLayout()
        Me._liquefyInfoProvideGroupBox2.SuspendLayout()
        CType(Me._manager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._contractor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._designer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._client, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._agent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._applicant, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pageApplicant.SuspendLayout()
        Me._scrollPanelApplicants.SuspendLayout()
        CType(Me._applicantsPart5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._applicantsPart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._applicantsPart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._applicantsPart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._applicantsPart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pageClient.SuspendLayout()
        Me._scrollPanelClients.SuspendLayout()
        CType(Me._clientsPart5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._clientsPart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._clientsPart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._clientsPart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._clientsPart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pageDesigner.SuspendLayout()
        Me._scrollPanelDesigners.SuspendLayout()
        CType(Me._designersPart5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._designersPart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._designersPart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._designersPart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._designersPart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pageManager.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me._scrollPanelManagers.SuspendLayout()
        CType(Me._managersPart5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._managersPart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._managersPart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._managersPart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._managersPart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pageContractor.SuspendLayout()
        Me._scrollPanelConstractors.SuspendLayout()
        CType(Me._contractorPart5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._contractorPart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._contractorPart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._contractorPart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._contractorPart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pagePowerOfAttorney.SuspendLayout()
        Me._scrollPanelAttorneys.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        '_tabControl
        '
        Me._tabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._tabControl.Controls.Add(Me._pageDefault)
        Me._tabControl.Controls.Add(Me._pageApplicant)
        Me._tabControl.Controls.Add(Me._pageClient)
        Me._tabControl.Controls.Add(Me._pageDesigner)
        Me._tabControl.Controls.Add(Me._pageManager)
        Me._tabControl.Controls.Add(Me._pageContractor)
        Me._tabControl.Controls.Add(Me._pagePowerOfAttorney)
        Me._tabControl.ItemSize = New System.Drawing.Size(130, 18)
        Me._tabControl.Location = New System.Drawing.Point(12, 12)
        Me._tabControl.Name = "_tabControl"
        Me._tabControl.SelectedIndex = 0
        Me._tabControl.Size = New System.Drawing.Size(1031, 724)
        Me._tabControl.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me._tabControl.TabIndex = 0
        '
        '_pageDefault
        '
        Me._pageDefault.BackColor = System.Drawing.Color.Transparent
        Me._pageDefault.Controls.Add(Me._scrollPanel)
        Me._pageDefault.Location = New System.Drawing.Point(4, 22)
        Me._pageDefault.Name = "_pageDefault"
        Me._pageDefault.Padding = New System.Windows.Forms.Padding(3)
        Me._pageDefault.Size = New System.Drawing.Size(1023, 698)
        Me._pageDefault.TabIndex = 0
        Me._pageDefault.Text = "申請者等"
        Me._pageDefault.UseVisualStyleBackColor = True
        '
        '_scrollPanel
        '
        Me._scrollPanel.AutoScroll = True
        Me._scrollPanel.BackColor = System.Drawing.SystemColors.Control
        Me._scrollPanel.Controls.Add(Me._longTermDateGroupBox)
        Me._scrollPanel.Controls.Add(Me._headerLabel9)
        Me._scrollPanel.Controls.Add(Me._longTermPanel)
        Me._scrollPanel.Controls.Add(Me._evaluationCheckPanel)
        Me._scrollPanel.Controls.Add(Me._evaluationNotePanel)
        Me._scrollPanel.Controls.Add(Me._evaluatItemSheet)
        Me._scrollPanel.Controls.Add(Me.Label12)
        Me._scrollPanel.Controls.Add(Me.Label8)
        Me._scrollPanel.Controls.Add(Me.Label7)
        Me._scrollPanel.Controls.Add(Me.Label6)
        Me._scrollPanel.Controls.Add(Me._headerLabel6)
        Me._scrollPanel.Controls.Add(Me._specifiedSubstanceGroupBox)
        Me._scrollPanel.Controls.Add(Me._constructionPanePanel)
        Me._scrollPanel.Controls.Add(Me.Label49)
        Me._scrollPanel.Controls.Add(Me._copyAgToDe)
        Me._scrollPanel.Controls.Add(Me._copyApToCl)
        Me._scrollPanel.Controls.Add(Me._scrollFooter)
        Me._scrollPanel.Controls.Add(Me._headerLabel5)
        Me._scrollPanel.Controls.Add(Me._headerLabel4)
        Me._scrollPanel.Controls.Add(Me._headerLabel2)
        Me._scrollPanel.Controls.Add(Me._headerLabel3)
        Me._scrollPanel.Controls.Add(Me._headerLabel1)
        Me._scrollPanel.Controls.Add(Me._designer)
        Me._scrollPanel.Controls.Add(Me._memo)
        Me._scrollPanel.Controls.Add(Me._registDesigner)
        Me._scrollPanel.Controls.Add(Me._referDesigner)
        Me._scrollPanel.Controls.Add(Me._registClient)
        Me._scrollPanel.Controls.Add(Me._referClient)
        Me._scrollPanel.Controls.Add(Me._client)
        Me._scrollPanel.Controls.Add(Me._registAgent)
        Me._scrollPanel.Controls.Add(Me._referAgent)
        Me._scrollPanel.Controls.Add(Me._agent)
        Me._scrollPanel.Controls.Add(Me._registApplicant)
        Me._scrollPanel.Controls.Add(Me._referApplicant)
        Me._scrollPanel.Controls.Add(Me._applicant)
        Me._scrollPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._scrollPanel.Location = New System.Drawing.Point(3, 3)
        Me._scrollPanel.Name = "_scrollPanel"
        Me._scrollPanel.Size = New System.Drawing.Size(1017, 692)
        Me._scrollPanel.TabIndex = 0
        '
        '_longTermDateGroupBox
        '
        Me._longTermDateGroupBox.Controls.Add(Me._scheduledApplicationDate)
        Me._longTermDateGroupBox.Controls.Add(Me._scheduledApplicationDateLabel)
        Me._longTermDateGroupBox.Controls.Add(Me._longTermConstructionStartDate)
        Me._longTermDateGroupBox.Controls.Add(Me.__longTermConstructionStartDateLabel)
        Me._longTermDateGroupBox.Location = New System.Drawing.Point(208, 1128)
        Me._longTermDateGroupBox.Name = "_longTermDateGroupBox"
        Me._longTermDateGroupBox.Size = New System.Drawing.Size(327, 70)
        Me._longTermDateGroupBox.TabIndex = 274
        Me._longTermDateGroupBox.TabStop = False
        Me._longTermDateGroupBox.Text = "【長期使用構造等であることの確認を行う場合】"
        '
        '_scheduledApplicationDate
        '
        Me._scheduledApplicationDate.CustomFormat = " "
        Me._scheduledApplicationDate.Location = New System.Drawing.Point(152, 42)
        Me._scheduledApplicationDate.Name = "_scheduledApplicationDate"
        Me._scheduledApplicationDate.Size = New System.Drawing.Size(152, 19)
        Me._scheduledApplicationDate.TabIndex = 280
        '
        '_scheduledApplicationDateLabel
        '
        Me._scheduledApplicationDateLabel.AutoSize = True
        Me._scheduledApplicationDateLabel.Location = New System.Drawing.Point(19, 46)
        Me._scheduledApplicationDateLabel.Name = "_scheduledApplicationDateLabel"
        Me._scheduledApplicationDateLabel.Size = New System.Drawing.Size(95, 12)
        Me._scheduledApplicationDateLabel.TabIndex = 279
        Me._scheduledApplicationDateLabel.Text = "認定申請予定日："
        '
        '_longTermConstructionStartDate
        '
        Me._longTermConstructionStartDate.CustomFormat = " "
        Me._longTermConstructionStartDate.Location = New System.Drawing.Point(152, 19)
        Me._longTermConstructionStartDate.Name = "_longTermConstructionStartDate"
        Me._longTermConstructionStartDate.Size = New System.Drawing.Size(152, 19)
        Me._longTermConstructionStartDate.TabIndex = 278
        '
        '__longTermConstructionStartDateLabel
        '
        Me.__longTermConstructionStartDateLabel.AutoSize = True
        Me.__longTermConstructionStartDateLabel.Location = New System.Drawing.Point(19, 23)
        Me.__longTermConstructionStartDateLabel.Name = "__longTermConstructionStartDateLabel"
        Me.__longTermConstructionStartDateLabel.Size = New System.Drawing.Size(129, 12)
        Me.__longTermConstructionStartDateLabel.TabIndex = 277
        Me.__longTermConstructionStartDateLabel.Text = "工事の着手予定年月日："
        '
        '_headerLabel9
        '
        Me._headerLabel9.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabel9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel9.Location = New System.Drawing.Point(10, 1373)
        Me._headerLabel9.Margin = New System.Windows.Forms.Padding(13, 25, 3, 0)
        Me._headerLabel9.Name = "_headerLabel9"
        Me._headerLabel9.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel9.Size = New System.Drawing.Size(582, 20)
        Me._headerLabel9.TabIndex = 272
        Me._headerLabel9.Text = "６．長期使用構造等であることの確認の要否"
        '
        '_longTermPanel
        '
        Me._longTermPanel.Controls.Add(Me._nonLongTermRadioButton)
        Me._longTermPanel.Controls.Add(Me._longTermRadioButton)
        Me._longTermPanel.Location = New System.Drawing.Point(455, 1397)
        Me._longTermPanel.Name = "_longTermPanel"
        Me._longTermPanel.Size = New System.Drawing.Size(505, 23)
        Me._longTermPanel.TabIndex = 271
        '
        '_nonLongTermRadioButton
        '
        Me._nonLongTermRadioButton.AutoSize = True
        Me._nonLongTermRadioButton.Location = New System.Drawing.Point(260, 5)
        Me._nonLongTermRadioButton.Name = "_nonLongTermRadioButton"
        Me._nonLongTermRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._nonLongTermRadioButton.TabIndex = 273
        Me._nonLongTermRadioButton.TabStop = True
        Me._nonLongTermRadioButton.Text = "否"
        Me._nonLongTermRadioButton.UseVisualStyleBackColor = True
        '
        '_longTermRadioButton
        '
        Me._longTermRadioButton.AutoSize = True
        Me._longTermRadioButton.Location = New System.Drawing.Point(75, 5)
        Me._longTermRadioButton.Name = "_longTermRadioButton"
        Me._longTermRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._longTermRadioButton.TabIndex = 272
        Me._longTermRadioButton.TabStop = True
        Me._longTermRadioButton.Text = "要"
        Me._longTermRadioButton.UseVisualStyleBackColor = True
        '
        '_evaluationCheckPanel
        '
        Me._evaluationCheckPanel.Controls.Add(Me._evaluationAllUnCheckButton)
        Me._evaluationCheckPanel.Controls.Add(Me._evaluationAllCheckButton)
        Me._evaluationCheckPanel.Location = New System.Drawing.Point(618, 927)
        Me._evaluationCheckPanel.Name = "_evaluationCheckPanel"
        Me._evaluationCheckPanel.Size = New System.Drawing.Size(62, 58)
        Me._evaluationCheckPanel.TabIndex = 267
        '
        '_evaluationAllUnCheckButton
        '
        Me._evaluationAllUnCheckButton.Location = New System.Drawing.Point(1, 30)
        Me._evaluationAllUnCheckButton.Name = "_evaluationAllUnCheckButton"
        Me._evaluationAllUnCheckButton.Size = New System.Drawing.Size(60, 25)
        Me._evaluationAllUnCheckButton.TabIndex = 266
        Me._evaluationAllUnCheckButton.TabStop = False
        Me._evaluationAllUnCheckButton.Text = "全解除"
        Me._evaluationAllUnCheckButton.UseVisualStyleBackColor = True
        '
        '_evaluationAllCheckButton
        '
        Me._evaluationAllCheckButton.Location = New System.Drawing.Point(1, 2)
        Me._evaluationAllCheckButton.Name = "_evaluationAllCheckButton"
        Me._evaluationAllCheckButton.Size = New System.Drawing.Size(60, 25)
        Me._evaluationAllCheckButton.TabIndex = 265
        Me._evaluationAllCheckButton.TabStop = False
        Me._evaluationAllCheckButton.Text = "全選択"
        Me._evaluationAllCheckButton.UseVisualStyleBackColor = True
        '
        '_evaluationNotePanel
        '
        Me._evaluationNotePanel.Controls.Add(Me._evaluationThermaiColorLabel)
        Me._evaluationNotePanel.Controls.Add(Me._evaluationThermalLabel)
        Me._evaluationNotePanel.Controls.Add(Me._evaluationNotesColorLabel)
        Me._evaluationNotePanel.Controls.Add(Me._evaluationNotesLabel)
        Me._evaluationNotePanel.Location = New System.Drawing.Point(106, 963)
        Me._evaluationNotePanel.Name = "_evaluationNotePanel"
        Me._evaluationNotePanel.Size = New System.Drawing.Size(439, 22)
        Me._evaluationNotePanel.TabIndex = 264
        '
        '_evaluationThermaiColorLabel
        '
        Me._evaluationThermaiColorLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._evaluationThermaiColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._evaluationThermaiColorLabel.Location = New System.Drawing.Point(174, 3)
        Me._evaluationThermaiColorLabel.Margin = New System.Windows.Forms.Padding(8, 0, 3, 0)
        Me._evaluationThermaiColorLabel.Name = "_evaluationThermaiColorLabel"
        Me._evaluationThermaiColorLabel.Size = New System.Drawing.Size(40, 15)
        Me._evaluationThermaiColorLabel.TabIndex = 263
        '
        '_evaluationThermalLabel
        '
        Me._evaluationThermalLabel.AutoSize = True
        Me._evaluationThermalLabel.Location = New System.Drawing.Point(216, 5)
        Me._evaluationThermalLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me._evaluationThermalLabel.Name = "_evaluationThermalLabel"
        Me._evaluationThermalLabel.Size = New System.Drawing.Size(214, 12)
        Me._evaluationThermalLabel.TabIndex = 262
        Me._evaluationThermalLabel.Text = _select51or52
        Me._evaluationThermalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_evaluationNotesColorLabel
        '
        Me._evaluationNotesColorLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._evaluationNotesColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._evaluationNotesColorLabel.Location = New System.Drawing.Point(6, 3)
        Me._evaluationNotesColorLabel.Name = "_evaluationNotesColorLabel"
        Me._evaluationNotesColorLabel.Size = New System.Drawing.Size(40, 15)
        Me._evaluationNotesColorLabel.TabIndex = 263
        '
        '_evaluationNotesLabel
        '
        Me._evaluationNotesLabel.AutoSize = True
        Me._evaluationNotesLabel.Location = New System.Drawing.Point(48, 5)
        Me._evaluationNotesLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me._evaluationNotesLabel.Name = "_evaluationNotesLabel"
        Me._evaluationNotesLabel.Size = New System.Drawing.Size(115, 12)
        Me._evaluationNotesLabel.TabIndex = 262
        Me._evaluationNotesLabel.Text = "は選択必須項目です。"
        Me._evaluationNotesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_evaluatItemSheet
        '
        Me._evaluatItemSheet.Data = CType(resources.GetObject("_evaluatItemSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._evaluatItemSheet.Location = New System.Drawing.Point(455, 993)
        Me._evaluatItemSheet.Name = "_evaluatItemSheet"
        Me._evaluatItemSheet.Size = New System.Drawing.Size(598, 276)
        Me._evaluatItemSheet.TabIndex = 31
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(92, 914)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(425, 12)
        Me.Label12.TabIndex = 261
        Me.Label12.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(92, 700)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(425, 12)
        Me.Label8.TabIndex = 260
        Me.Label8.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(92, 455)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(425, 12)
        Me.Label7.TabIndex = 259
        Me.Label7.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(92, 211)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(425, 12)
        Me.Label6.TabIndex = 258
        Me.Label6.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        '_headerLabel6
        '
        Me._headerLabel6.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(10, 1039)
        Me._headerLabel6.Margin = New System.Windows.Forms.Padding(13, 25, 3, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(582, 20)
        Me._headerLabel6.TabIndex = 25
        Me._headerLabel6.Text = "６．備考"
        '
        '_specifiedSubstanceGroupBox
        '
        Me._specifiedSubstanceGroupBox.Controls.Add(Me._specifiedSubstanceLabel2)
        Me._specifiedSubstanceGroupBox.Controls.Add(Me._specifiedSubstanceFormLabel)
        Me._specifiedSubstanceGroupBox.Controls.Add(Me.Label11)
        Me._specifiedSubstanceGroupBox.Controls.Add(Me._specifiedSubstanceLabel1)
        Me._specifiedSubstanceGroupBox.Controls.Add(Me._specifiedSubstanceCheckBox4)
        Me._specifiedSubstanceGroupBox.Controls.Add(Me._specifiedSubstanceCheckBox3)
        Me._specifiedSubstanceGroupBox.Controls.Add(Me._measureCheckBox)
        Me._specifiedSubstanceGroupBox.Controls.Add(Me._specifiedSubstanceCheckBox2)
        Me._specifiedSubstanceGroupBox.Controls.Add(Me._notMeasureCheckBox)
        Me._specifiedSubstanceGroupBox.Controls.Add(Me._specifiedSubstanceCheckBox1)
        Me._specifiedSubstanceGroupBox.Location = New System.Drawing.Point(10, 1030)
        Me._specifiedSubstanceGroupBox.Name = "_specifiedSubstanceGroupBox"
        Me._specifiedSubstanceGroupBox.Size = New System.Drawing.Size(582, 92)
        Me._specifiedSubstanceGroupBox.TabIndex = 252
        Me._specifiedSubstanceGroupBox.TabStop = False
        Me._specifiedSubstanceGroupBox.Text = "②特定測定物質の測定"
        '
        '_specifiedSubstanceLabel2
        '
        Me._specifiedSubstanceLabel2.AutoSize = True
        Me._specifiedSubstanceLabel2.Location = New System.Drawing.Point(14, 67)
        Me._specifiedSubstanceLabel2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._specifiedSubstanceLabel2.Name = "_specifiedSubstanceLabel2"
        Me._specifiedSubstanceLabel2.Size = New System.Drawing.Size(175, 12)
        Me._specifiedSubstanceLabel2.TabIndex = 25
        Me._specifiedSubstanceLabel2.Text = "・測定が選択可能な特定測定物質"
        '
        '_specifiedSubstanceFormLabel
        '
        Me._specifiedSubstanceFormLabel.AutoSize = True
        Me._specifiedSubstanceFormLabel.Location = New System.Drawing.Point(203, 42)
        Me._specifiedSubstanceFormLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me._specifiedSubstanceFormLabel.Name = "_specifiedSubstanceFormLabel"
        Me._specifiedSubstanceFormLabel.Size = New System.Drawing.Size(81, 12)
        Me._specifiedSubstanceFormLabel.TabIndex = 0
        Me._specifiedSubstanceFormLabel.Text = "ホルムアルデヒド"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 20)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 12)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "・測定の有無"
        '
        '_specifiedSubstanceLabel1
        '
        Me._specifiedSubstanceLabel1.AutoSize = True
        Me._specifiedSubstanceLabel1.Location = New System.Drawing.Point(14, 42)
        Me._specifiedSubstanceLabel1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me._specifiedSubstanceLabel1.Name = "_specifiedSubstanceLabel1"
        Me._specifiedSubstanceLabel1.Size = New System.Drawing.Size(167, 12)
        Me._specifiedSubstanceLabel1.TabIndex = 25
        Me._specifiedSubstanceLabel1.Text = "・測定を必須とする特定測定物質"
        '
        '_specifiedSubstanceCheckBox4
        '
        Me._specifiedSubstanceCheckBox4.AutoSize = True
        Me._specifiedSubstanceCheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me._specifiedSubstanceCheckBox4.Location = New System.Drawing.Point(465, 66)
        Me._specifiedSubstanceCheckBox4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._specifiedSubstanceCheckBox4.Name = "_specifiedSubstanceCheckBox4"
        Me._specifiedSubstanceCheckBox4.Size = New System.Drawing.Size(60, 16)
        Me._specifiedSubstanceCheckBox4.TabIndex = 30
        Me._specifiedSubstanceCheckBox4.Text = "スチレン"
        Me._specifiedSubstanceCheckBox4.UseVisualStyleBackColor = False
        '
        '_specifiedSubstanceCheckBox3
        '
        Me._specifiedSubstanceCheckBox3.AutoSize = True
        Me._specifiedSubstanceCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._specifiedSubstanceCheckBox3.Location = New System.Drawing.Point(359, 66)
        Me._specifiedSubstanceCheckBox3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._specifiedSubstanceCheckBox3.Name = "_specifiedSubstanceCheckBox3"
        Me._specifiedSubstanceCheckBox3.Size = New System.Drawing.Size(90, 16)
        Me._specifiedSubstanceCheckBox3.TabIndex = 29
        Me._specifiedSubstanceCheckBox3.Text = "エチルベンゼン"
        Me._specifiedSubstanceCheckBox3.UseVisualStyleBackColor = False
        '
        '_measureCheckBox
        '
        Me._measureCheckBox.AutoSize = True
        Me._measureCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._measureCheckBox.Location = New System.Drawing.Point(281, 19)
        Me._measureCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._measureCheckBox.Name = "_measureCheckBox"
        Me._measureCheckBox.Size = New System.Drawing.Size(44, 16)
        Me._measureCheckBox.TabIndex = 26
        Me._measureCheckBox.Text = "有り"
        Me._measureCheckBox.UseVisualStyleBackColor = False
        '
        '_specifiedSubstanceCheckBox2
        '
        Me._specifiedSubstanceCheckBox2.AutoSize = True
        Me._specifiedSubstanceCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._specifiedSubstanceCheckBox2.Location = New System.Drawing.Point(281, 66)
        Me._specifiedSubstanceCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._specifiedSubstanceCheckBox2.Name = "_specifiedSubstanceCheckBox2"
        Me._specifiedSubstanceCheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._specifiedSubstanceCheckBox2.TabIndex = 28
        Me._specifiedSubstanceCheckBox2.Text = "キシレン"
        Me._specifiedSubstanceCheckBox2.UseVisualStyleBackColor = False
        '
        '_notMeasureCheckBox
        '
        Me._notMeasureCheckBox.AutoSize = True
        Me._notMeasureCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._notMeasureCheckBox.Location = New System.Drawing.Point(205, 19)
        Me._notMeasureCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._notMeasureCheckBox.Name = "_notMeasureCheckBox"
        Me._notMeasureCheckBox.Size = New System.Drawing.Size(45, 16)
        Me._notMeasureCheckBox.TabIndex = 25
        Me._notMeasureCheckBox.Text = "無し"
        Me._notMeasureCheckBox.UseVisualStyleBackColor = False
        '
        '_specifiedSubstanceCheckBox1
        '
        Me._specifiedSubstanceCheckBox1.AutoSize = True
        Me._specifiedSubstanceCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._specifiedSubstanceCheckBox1.Location = New System.Drawing.Point(205, 66)
        Me._specifiedSubstanceCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._specifiedSubstanceCheckBox1.Name = "_specifiedSubstanceCheckBox1"
        Me._specifiedSubstanceCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._specifiedSubstanceCheckBox1.TabIndex = 27
        Me._specifiedSubstanceCheckBox1.Text = "トルエン"
        Me._specifiedSubstanceCheckBox1.UseVisualStyleBackColor = False
        '
        '_constructionPanePanel
        '
        Me._constructionPanePanel.Controls.Add(Me._liquefyInfoProvideGroupBox)
        Me._constructionPanePanel.Controls.Add(Me.Label9)
        Me._constructionPanePanel.Controls.Add(Me.Label39)
        Me._constructionPanePanel.Controls.Add(Me._headerLabel7)
        Me._constructionPanePanel.Controls.Add(Me._manager)
        Me._constructionPanePanel.Controls.Add(Me._contractor)
        Me._constructionPanePanel.Controls.Add(Me._headerLabel8)
        Me._constructionPanePanel.Controls.Add(Me._referManager)
        Me._constructionPanePanel.Controls.Add(Me._referContractor)
        Me._constructionPanePanel.Controls.Add(Me._registManager)
        Me._constructionPanePanel.Controls.Add(Me._registContractor)
        Me._constructionPanePanel.Location = New System.Drawing.Point(0, 1186)
        Me._constructionPanePanel.Name = "_constructionPanePanel"
        Me._constructionPanePanel.Size = New System.Drawing.Size(710, 418)
        Me._constructionPanePanel.TabIndex = 251
        '
        '_liquefyInfoProvideGroupBox
        '
        Me._liquefyInfoProvideGroupBox.Controls.Add(Me._liquefyInfoProvideGroupBox2)
        Me._liquefyInfoProvideGroupBox.Controls.Add(Me._liqueInfoUnOfferRadioButton)
        Me._liquefyInfoProvideGroupBox.Controls.Add(Me._liqueInfoOfferRadioButton)
        Me._liquefyInfoProvideGroupBox.Location = New System.Drawing.Point(455, 92)
        Me._liquefyInfoProvideGroupBox.Name = "_liquefyInfoProvideGroupBox"
        Me._liquefyInfoProvideGroupBox.Size = New System.Drawing.Size(598, 88)
        Me._liquefyInfoProvideGroupBox.TabIndex = 268
        Me._liquefyInfoProvideGroupBox.TabStop = False
        Me._liquefyInfoProvideGroupBox.Text = "地盤の液状化に関する情報提供"
        '
        '_liquefyInfoProvideGroupBox2
        '
        Me._liquefyInfoProvideGroupBox2.Controls.Add(Me._liquefyInfoRadioButton2)
        Me._liquefyInfoProvideGroupBox2.Controls.Add(Me._liquefyInfoRadioButton1)
        Me._liquefyInfoProvideGroupBox2.Location = New System.Drawing.Point(88, 32)
        Me._liquefyInfoProvideGroupBox2.Name = "_liquefyInfoProvideGroupBox2"
        Me._liquefyInfoProvideGroupBox2.Size = New System.Drawing.Size(250, 50)
        Me._liquefyInfoProvideGroupBox2.TabIndex = 2
        Me._liquefyInfoProvideGroupBox2.TabStop = False
        '
        '_liquefyInfoRadioButton2
        '
        Me._liquefyInfoRadioButton2.AutoSize = True
        Me._liquefyInfoRadioButton2.Location = New System.Drawing.Point(4, 30)
        Me._liquefyInfoRadioButton2.Name = "_liquefyInfoRadioButton2"
        Me._liquefyInfoRadioButton2.Size = New System.Drawing.Size(240, 16)
        Me._liquefyInfoRadioButton2.TabIndex = 1
        Me._liquefyInfoRadioButton2.TabStop = True
        Me._liquefyInfoRadioButton2.Text = "情報提供の内容は設計住宅性能評価と同じ"
        Me._liquefyInfoRadioButton2.UseVisualStyleBackColor = True
        '
        '_liquefyInfoRadioButton1
        '
        Me._liquefyInfoRadioButton1.AutoSize = True
        Me._liquefyInfoRadioButton1.Location = New System.Drawing.Point(4, 10)
        Me._liquefyInfoRadioButton1.Name = "_liquefyInfoRadioButton1"
        Me._liquefyInfoRadioButton1.Size = New System.Drawing.Size(214, 16)
        Me._liquefyInfoRadioButton1.TabIndex = 0
        Me._liquefyInfoRadioButton1.TabStop = True
        Me._liquefyInfoRadioButton1.Text = "情報提供の内容は申出書（別添）による"
        Me._liquefyInfoRadioButton1.UseVisualStyleBackColor = True
        '
        '_liqueInfoUnOfferRadioButton
        '
        Me._liqueInfoUnOfferRadioButton.AutoSize = True
        Me._liqueInfoUnOfferRadioButton.Location = New System.Drawing.Point(260, 18)
        Me._liqueInfoUnOfferRadioButton.Name = "_liqueInfoUnOfferRadioButton"
        Me._liqueInfoUnOfferRadioButton.Size = New System.Drawing.Size(122, 16)
        Me._liqueInfoUnOfferRadioButton.TabIndex = 1
        Me._liqueInfoUnOfferRadioButton.TabStop = True
        Me._liqueInfoUnOfferRadioButton.Text = "情報提供を行わない"
        Me._liqueInfoUnOfferRadioButton.UseVisualStyleBackColor = True
        '
        '_liqueInfoOfferRadioButton
        '
        Me._liqueInfoOfferRadioButton.AutoSize = True
        Me._liqueInfoOfferRadioButton.Location = New System.Drawing.Point(75, 18)
        Me._liqueInfoOfferRadioButton.Name = "_liqueInfoOfferRadioButton"
        Me._liqueInfoOfferRadioButton.Size = New System.Drawing.Size(99, 16)
        Me._liqueInfoOfferRadioButton.TabIndex = 0
        Me._liqueInfoOfferRadioButton.TabStop = True
        Me._liqueInfoOfferRadioButton.Text = "情報提供を行う"
        Me._liqueInfoOfferRadioButton.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(92, 397)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(425, 12)
        Me.Label9.TabIndex = 259
        Me.Label9.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Red
        Me.Label39.Location = New System.Drawing.Point(92, 201)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(425, 12)
        Me.Label39.TabIndex = 258
        Me.Label39.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        '_headerLabel7
        '
        Me._headerLabel7.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabel7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel7.Location = New System.Drawing.Point(10, 2)
        Me._headerLabel7.Margin = New System.Windows.Forms.Padding(13, 25, 3, 0)
        Me._headerLabel7.Name = "_headerLabel7"
        Me._headerLabel7.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel7.Size = New System.Drawing.Size(582, 20)
        Me._headerLabel7.TabIndex = 15
        Me._headerLabel7.Text = "５．工事監理者"
        '
        '_manager
        '
        Me._manager.AutoSize = True
        Me._manager.Data = CType(resources.GetObject("_manager.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._manager.Location = New System.Drawing.Point(10, 32)
        Me._manager.Name = "_manager"
        Me._manager.Size = New System.Drawing.Size(507, 166)
        Me._manager.TabIndex = 16
        '
        '_contractor
        '
        Me._contractor.Data = CType(resources.GetObject("_contractor.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._contractor.Location = New System.Drawing.Point(10, 246)
        Me._contractor.Name = "_contractor"
        Me._contractor.Size = New System.Drawing.Size(507, 148)
        Me._contractor.TabIndex = 16
        '
        '_headerLabel8
        '
        Me._headerLabel8.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabel8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel8.Location = New System.Drawing.Point(10, 216)
        Me._headerLabel8.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabel8.Name = "_headerLabel8"
        Me._headerLabel8.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel8.Size = New System.Drawing.Size(582, 20)
        Me._headerLabel8.TabIndex = 15
        Me._headerLabel8.Text = "６．工事施工者"
        '
        '_referManager
        '
        Me._referManager.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referManager.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referManager.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referManager.Location = New System.Drawing.Point(523, 32)
        Me._referManager.Name = "_referManager"
        Me._referManager.Size = New System.Drawing.Size(67, 25)
        Me._referManager.TabIndex = 17
        Me._referManager.TabStop = False
        Me._referManager.Text = "参照..."
        Me._referManager.UseVisualStyleBackColor = False
        '
        '_referContractor
        '
        Me._referContractor.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referContractor.FlatStyle = System.Windows.Forms.FlatStyle.System
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()

    End Sub
#End Region


End Class
End Namespace
