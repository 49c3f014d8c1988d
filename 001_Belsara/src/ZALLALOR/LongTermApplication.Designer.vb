Namespace ZALLALOR
Partial Class LongTermApplication
    Inherits ZALLALOR.LongTermWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label
        Me._longTermDateGroupBox = New System.Windows.Forms.GroupBox
        Me._longTermApplianceType4RadioButton = New System.Windows.Forms.RadioButton
        Me._longTermApplianceType1RadioButton = New System.Windows.Forms.RadioButton
        Me._displayItemHeaderLabel0 = New System.Windows.Forms.Label
        Me._mainTabControl = New System.Windows.Forms.TabControl
        Me._sheetType1FirstSideTabPage = New System.Windows.Forms.TabPage
        Me._1containerFirstSidePanel = New System.Windows.Forms.Panel
        Me._1scheduledApplicationDate = New System.Windows.Forms.DateTimePicker
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me._1nameTextbox = New System.Windows.Forms.TextBox
        Me._1applicantNameTextbox = New System.Windows.Forms.TextBox
        Me._1applicantAddressPanel = New System.Windows.Forms.Panel
        Me._1applicantAddressTextbox1 = New System.Windows.Forms.TextBox
        Me._1applicantAddressTextbox2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._1destinationTextbox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me._1typeLabel = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._sheetType1SecondSideTabPage = New System.Windows.Forms.TabPage
        Me._1containerSecondSidePanel = New System.Windows.Forms.Panel
        Me.Label194 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.FlowLayoutPanel11 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label32 = New System.Windows.Forms.Label
        Me._1adress = New System.Windows.Forms.Label
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label35 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me._1newConstructionCheckBox = New System.Windows.Forms.CheckBox
        Me.FlowLayoutPanel9 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label34 = New System.Windows.Forms.Label
        Me._1totalArea = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel8 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label31 = New System.Windows.Forms.Label
        Me._1constructionArea = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label79 = New System.Windows.Forms.Label
        Me._1lotArea = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me._1applyLawChecbox = New System.Windows.Forms.CheckBox
        Me._1notApplyLawChecbox = New System.Windows.Forms.CheckBox
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me._1specialConfiCheckbox = New System.Windows.Forms.CheckBox
        Me._1noSpecialConfiCheckbox = New System.Windows.Forms.CheckBox
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label39 = New System.Windows.Forms.Label
        Me._1longTermOverviewCommentLabel = New System.Windows.Forms.Label
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label38 = New System.Windows.Forms.Label
        Me._1structure = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me._1aPartOf = New System.Windows.Forms.Label
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me._1tatalHeight = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me._1caughtHeight = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me._1upperFloor = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me._1lowerFloor = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label43 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me._1apartmentHouseCheckBox = New System.Windows.Forms.CheckBox
        Me._1waterCementRatioCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me._1unitAmount = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me._1targetAmount = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me._sheetType1FourthSideTabPage = New System.Windows.Forms.TabPage
        Me._1containerFourthSidePanel = New System.Windows.Forms.Panel
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.FlowLayoutPanel13 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label97 = New System.Windows.Forms.Label
        Me._1completionDate = New System.Windows.Forms.DateTimePicker
        Me.FlowLayoutPanel12 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label98 = New System.Windows.Forms.Label
        Me._1constructionStartDate = New System.Windows.Forms.DateTimePicker
        Me.Panel8 = New System.Windows.Forms.Panel
        Me._1fundingPlanForMaintenanceTextbox1 = New System.Windows.Forms.TextBox
        Me._1fundingPlanForMaintenanceTextbox2 = New System.Windows.Forms.TextBox
        Me._1fundingPlanForMaintenanceTextbox3 = New System.Windows.Forms.TextBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me._1architecturalFundingPlanTextbox1 = New System.Windows.Forms.TextBox
        Me._1architecturalFundingPlanTextbox2 = New System.Windows.Forms.TextBox
        Me._1architecturalFundingPlanTextbox3 = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me._1maintenanceAfterConstructionTextbox1 = New System.Windows.Forms.TextBox
        Me._1maintenanceAfterConstructionTextbox2 = New System.Windows.Forms.TextBox
        Me._1maintenanceAfterConstructionTextbox3 = New System.Windows.Forms.TextBox
        Me._1maintenanceAfterConstructionTextbox4 = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me._sheetType4FirstSideTabPage = New System.Windows.Forms.TabPage
        Me._4containerFirstSidePanel = New System.Windows.Forms.Panel
        Me._4scheduledApplicationDate = New System.Windows.Forms.DateTimePicker
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me._4nameTextbox = New System.Windows.Forms.TextBox
        Me._4applicantNameTextbox = New System.Windows.Forms.TextBox
        Me._4applicantAddressPanel = New System.Windows.Forms.Panel
        Me._4applicantAddressTextbox1 = New System.Windows.Forms.TextBox
        Me._4applicantAddressTextbox2 = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me._4destinationTextbox = New System.Windows.Forms.TextBox
        Me.Label108 = New System.Windows.Forms.Label
        Me._4typeLabel = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me._sheetType4SecondSideTabPage = New System.Windows.Forms.TabPage
        Me._4containerSecondSidePanel = New System.Windows.Forms.Panel
        Me.Label201 = New System.Windows.Forms.Label
        Me.Label189 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.FlowLayoutPanel27 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label196 = New System.Windows.Forms.Label
        Me.Label197 = New System.Windows.Forms.Label
        Me.Panel35 = New System.Windows.Forms.Panel
        Me._4apartmentManageCheckbox = New System.Windows.Forms.CheckBox
        Me._4noApartmentManageCheckbox = New System.Windows.Forms.CheckBox
        Me.FlowLayoutPanel24 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label165 = New System.Windows.Forms.Label
        Me.Label175 = New System.Windows.Forms.Label
        Me.Label176 = New System.Windows.Forms.Label
        Me._4unitAmount = New System.Windows.Forms.Label
        Me.Label178 = New System.Windows.Forms.Label
        Me.Label179 = New System.Windows.Forms.Label
        Me.Label180 = New System.Windows.Forms.Label
        Me._4targetAmount = New System.Windows.Forms.Label
        Me.Label182 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel14 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label125 = New System.Windows.Forms.Label
        Me._4adress = New System.Windows.Forms.Label
        Me.FlowLayoutPanel15 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label127 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me._4newConstructionCheckBox = New System.Windows.Forms.CheckBox
        Me.FlowLayoutPanel16 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label128 = New System.Windows.Forms.Label
        Me._4totalArea = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel17 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label131 = New System.Windows.Forms.Label
        Me._4constructionArea = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel18 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label134 = New System.Windows.Forms.Label
        Me._4lotArea = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel19 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label140 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.Panel12 = New System.Windows.Forms.Panel
        Me._4applyLawChecbox = New System.Windows.Forms.CheckBox
        Me._4notApplyLawChecbox = New System.Windows.Forms.CheckBox
        Me.FlowLayoutPanel20 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.Panel13 = New System.Windows.Forms.Panel
        Me._4specialConfiCheckbox = New System.Windows.Forms.CheckBox
        Me._4noSpecialConfiCheckbox = New System.Windows.Forms.CheckBox
        Me.FlowLayoutPanel21 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label145 = New System.Windows.Forms.Label
        Me._4longTermOverviewCommentLabel = New System.Windows.Forms.Label
        Me.FlowLayoutPanel22 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label147 = New System.Windows.Forms.Label
        Me._4structure = New System.Windows.Forms.Label
        Me.Label149 = New System.Windows.Forms.Label
        Me._4aPartOf = New System.Windows.Forms.Label
        Me.FlowLayoutPanel23 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label151 = New System.Windows.Forms.Label
        Me.Label152 = New System.Windows.Forms.Label
        Me._4tatalHeight = New System.Windows.Forms.Label
        Me.Label154 = New System.Windows.Forms.Label
        Me.Label155 = New System.Windows.Forms.Label
        Me._4caughtHeight = New System.Windows.Forms.Label
        Me.Label157 = New System.Windows.Forms.Label
        Me.Label158 = New System.Windows.Forms.Label
        Me.Label159 = New System.Windows.Forms.Label
        Me._4upperFloor = New System.Windows.Forms.Label
        Me.Label161 = New System.Windows.Forms.Label
        Me.Label162 = New System.Windows.Forms.Label
        Me._4lowerFloor = New System.Windows.Forms.Label
        Me.Label164 = New System.Windows.Forms.Label
        Me.Label183 = New System.Windows.Forms.Label
        Me.Label184 = New System.Windows.Forms.Label
        Me.Label185 = New System.Windows.Forms.Label
        Me.Label186 = New System.Windows.Forms.Label
        Me._sheetType4FourthSideTabPage = New System.Windows.Forms.TabPage
        Me._4containerFourthSidePanel = New System.Windows.Forms.Panel
        Me._4AdminDecision = New System.Windows.Forms.MaskedTextBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label187 = New System.Windows.Forms.Label
        Me.Label190 = New System.Windows.Forms.Label
        Me.Label191 = New System.Windows.Forms.Label
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.FlowLayoutPanel25 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label192 = New System.Windows.Forms.Label
        Me._4completionDate = New System.Windows.Forms.DateTimePicker
        Me.FlowLayoutPanel26 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label193 = New System.Windows.Forms.Label
        Me._4constructionStartDate = New System.Windows.Forms.DateTimePicker
        Me.Panel17 = New System.Windows.Forms.Panel
        Me._4architecturalFundingPlanTextbox1 = New System.Windows.Forms.TextBox
        Me._4architecturalFundingPlanTextbox2 = New System.Windows.Forms.TextBox
        Me._4architecturalFundingPlanTextbox3 = New System.Windows.Forms.TextBox
        Me.Panel18 = New System.Windows.Forms.Panel
        Me._4maintenanceAfterConstructionTextbox1 = New System.Windows.Forms.TextBox
        Me._4maintenanceAfterConstructionTextbox2 = New System.Windows.Forms.TextBox
        Me._4maintenanceAfterConstructionTextbox3 = New System.Windows.Forms.TextBox
        Me.Label195 = New System.Windows.Forms.Label
        Me.Label198 = New System.Windows.Forms.Label
        Me.Label199 = New System.Windows.Forms.Label
        Me.Label200 = New System.Windows.Forms.Label
        Me._firstSideMultiTabPage = New System.Windows.Forms.TabPage
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel34 = New System.Windows.Forms.Panel
        Me.Label188 = New System.Windows.Forms.Label
        Me.Panel33 = New System.Windows.Forms.Panel
        Me._applicant6NameTextbox1 = New System.Windows.Forms.TextBox
        Me._applicant6NameTextbox2 = New System.Windows.Forms.TextBox
        Me.Panel32 = New System.Windows.Forms.Panel
        Me._applicant6AddressTextbox1 = New System.Windows.Forms.TextBox
        Me._applicant6AddressTextbox2 = New System.Windows.Forms.TextBox
        Me.Panel31 = New System.Windows.Forms.Panel
        Me._applicant5NameTextbox1 = New System.Windows.Forms.TextBox
        Me._applicant5NameTextbox2 = New System.Windows.Forms.TextBox
        Me.Panel30 = New System.Windows.Forms.Panel
        Me._applicant5AddressTextbox1 = New System.Windows.Forms.TextBox
        Me._applicant5AddressTextbox2 = New System.Windows.Forms.TextBox
        Me.Panel28 = New System.Windows.Forms.Panel
        Me._applicant4NameTextbox1 = New System.Windows.Forms.TextBox
        Me._applicant4NameTextbox2 = New System.Windows.Forms.TextBox
        Me.Panel27 = New System.Windows.Forms.Panel
        Me._applicant4AddressTextbox1 = New System.Windows.Forms.TextBox
        Me._applicant4AddressTextbox2 = New System.Windows.Forms.TextBox
        Me.Panel26 = New System.Windows.Forms.Panel
        Me._applicant3NameTextbox1 = New System.Windows.Forms.TextBox
        Me._applicant3NameTextbox2 = New System.Windows.Forms.TextBox
        Me.Panel25 = New System.Windows.Forms.Panel
        Me._applicant3AddressTextbox1 = New System.Windows.Forms.TextBox
        Me._applicant3AddressTextbox2 = New System.Windows.Forms.TextBox
        Me.Label181 = New System.Windows.Forms.Label
        Me.Label177 = New System.Windows.Forms.Label
        Me.Label174 = New System.Windows.Forms.Label
        Me.Label173 = New System.Windows.Forms.Label
        Me.Label172 = New System.Windows.Forms.Label
        Me.Label171 = New System.Windows.Forms.Label
        Me.Label170 = New System.Windows.Forms.Label
        Me.Label168 = New System.Windows.Forms.Label
        Me.Label167 = New System.Windows.Forms.Label
        Me.Label163 = New System.Windows.Forms.Label
        Me.Label153 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.Panel29 = New System.Windows.Forms.Panel
        Me.Label129 = New System.Windows.Forms.Label
        Me.Panel20 = New System.Windows.Forms.Panel
        Me._applicant2NameTextbox1 = New System.Windows.Forms.TextBox
        Me._applicant2NameTextbox2 = New System.Windows.Forms.TextBox
        Me.Panel16 = New System.Windows.Forms.Panel
        Me._applicant2AddressTextbox1 = New System.Windows.Forms.TextBox
        Me._applicant2AddressTextbox2 = New System.Windows.Forms.TextBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label132 = New System.Windows.Forms.Label
        Me._powerOfAttorneyTabPage = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me._poaNameTextBox1 = New System.Windows.Forms.TextBox
        Me._poaNameTextBox2 = New System.Windows.Forms.TextBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.Panel15 = New System.Windows.Forms.Panel
        Me._poaAdressTextBox1 = New System.Windows.Forms.TextBox
        Me._poaAdressTextBox2 = New System.Windows.Forms.TextBox
        Me.Label126 = New System.Windows.Forms.Label
        Me._poaDate = New System.Windows.Forms.DateTimePicker
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me._proxyAdressTextBox1 = New System.Windows.Forms.TextBox
        Me._proxyAdressTextBox2 = New System.Windows.Forms.TextBox
        Me._proxyNameTextBox = New System.Windows.Forms.TextBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.Panel14 = New System.Windows.Forms.Panel
        Me._proxyCompanyTextbox1 = New System.Windows.Forms.TextBox
        Me._proxyCompanyTextbox2 = New System.Windows.Forms.TextBox
        Me.Label150 = New System.Windows.Forms.Label
        Me.Label156 = New System.Windows.Forms.Label
        Me.Label160 = New System.Windows.Forms.Label
        Me._HAdress = New System.Windows.Forms.Label
        Me.Label166 = New System.Windows.Forms.Label
        Me._HName = New System.Windows.Forms.Label
        Me.Label169 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label148 = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._longTermDateGroupBox.SuspendLayout()
        Me._mainTabControl.SuspendLayout()
        Me._sheetType1FirstSideTabPage.SuspendLayout()
        Me._1containerFirstSidePanel.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me._1applicantAddressPanel.SuspendLayout()
        Me._sheetType1SecondSideTabPage.SuspendLayout()
        Me._1containerSecondSidePanel.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel11.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.FlowLayoutPanel9.SuspendLayout()
        Me.FlowLayoutPanel8.SuspendLayout()
        Me.FlowLayoutPanel7.SuspendLayout()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me._sheetType1FourthSideTabPage.SuspendLayout()
        Me._1containerFourthSidePanel.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel13.SuspendLayout()
        Me.FlowLayoutPanel12.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me._sheetType4FirstSideTabPage.SuspendLayout()
        Me._4containerFirstSidePanel.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me._4applicantAddressPanel.SuspendLayout()
        Me._sheetType4SecondSideTabPage.SuspendLayout()
        Me._4containerSecondSidePanel.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.FlowLayoutPanel27.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.FlowLayoutPanel24.SuspendLayout()
        Me.FlowLayoutPanel14.SuspendLayout()
        Me.FlowLayoutPanel15.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.FlowLayoutPanel16.SuspendLayout()
        Me.FlowLayoutPanel17.SuspendLayout()
        Me.FlowLayoutPanel18.SuspendLayout()
        Me.FlowLayoutPanel19.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.FlowLayoutPanel20.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.FlowLayoutPanel21.SuspendLayout()
        Me.FlowLayoutPanel22.SuspendLayout()
        Me.FlowLayoutPanel23.SuspendLayout()
        Me._sheetType4FourthSideTabPage.SuspendLayout()
        Me._4containerFourthSidePanel.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.FlowLayoutPanel25.SuspendLayout()
        Me.FlowLayoutPanel26.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me._firstSideMultiTabPage.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me._powerOfAttorneyTabPage.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel2)
        Me._workAreaPanel.Controls.Add(Me._longTermDateGroupBox)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel0)
        Me._workAreaPanel.Controls.Add(Me._mainTabControl)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(692, 695)
        Me._workAreaPanel.TabIndex = 0
        '
        '_displayItemHeaderLabel2
        '
        Me._displayItemHeaderLabel2.AutoSize = True
        Me._displayItemHeaderLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(240, 3)
        Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
        Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(155, 12)
        Me._displayItemHeaderLabel2.TabIndex = 245
        Me._displayItemHeaderLabel2.Text = "※必要に応じて使用してください"
        '
        '_longTermDateGroupBox
        '
        Me._longTermDateGroupBox.Controls.Add(Me._longTermApplianceType4RadioButton)
        Me._longTermDateGroupBox.Controls.Add(Me._longTermApplianceType1RadioButton)
        Me._longTermDateGroupBox.Location = New System.Drawing.Point(13, 28)
        Me._longTermDateGroupBox.Name = "_longTermDateGroupBox"
        Me._longTermDateGroupBox.Size = New System.Drawing.Size(237, 67)
        Me._longTermDateGroupBox.TabIndex = 0
        Me._longTermDateGroupBox.TabStop = False
        Me._longTermDateGroupBox.Text = "認定申請書の様式"
        '
        '_longTermApplianceType4RadioButton
        '
        Me._longTermApplianceType4RadioButton.AutoSize = True
        Me._longTermApplianceType4RadioButton.Location = New System.Drawing.Point(15, 41)
        Me._longTermApplianceType4RadioButton.Name = "_longTermApplianceType4RadioButton"
        Me._longTermApplianceType4RadioButton.Size = New System.Drawing.Size(200, 16)
        Me._longTermApplianceType4RadioButton.TabIndex = 281
        Me._longTermApplianceType4RadioButton.TabStop = True
        Me._longTermApplianceType4RadioButton.Text = "第４項（分譲マンション、長屋の場合）"
        Me._longTermApplianceType4RadioButton.UseVisualStyleBackColor = True
        '
        '_longTermApplianceType1RadioButton
        '
        Me._longTermApplianceType1RadioButton.AutoSize = True
        Me._longTermApplianceType1RadioButton.Location = New System.Drawing.Point(15, 18)
        Me._longTermApplianceType1RadioButton.Name = "_longTermApplianceType1RadioButton"
        Me._longTermApplianceType1RadioButton.Size = New System.Drawing.Size(149, 16)
        Me._longTermApplianceType1RadioButton.TabIndex = 280
        Me._longTermApplianceType1RadioButton.TabStop = True
        Me._longTermApplianceType1RadioButton.Text = "第１項（賃貸住宅の場合）"
        Me._longTermApplianceType1RadioButton.UseVisualStyleBackColor = True
        '
        '_displayItemHeaderLabel0
        '
        Me._displayItemHeaderLabel0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel0.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel0.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel0.Name = "_displayItemHeaderLabel0"
        Me._displayItemHeaderLabel0.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel0.Size = New System.Drawing.Size(692, 18)
        Me._displayItemHeaderLabel0.TabIndex = 189
        Me._displayItemHeaderLabel0.Text = "認定申請書"
        '
        '_mainTabControl
        '
        Me._mainTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._mainTabControl.Controls.Add(Me._sheetType1FirstSideTabPage)
        Me._mainTabControl.Controls.Add(Me._sheetType1SecondSideTabPage)
        Me._mainTabControl.Controls.Add(Me._sheetType1FourthSideTabPage)
        Me._mainTabControl.Controls.Add(Me._sheetType4FirstSideTabPage)
        Me._mainTabControl.Controls.Add(Me._sheetType4SecondSideTabPage)
        Me._mainTabControl.Controls.Add(Me._sheetType4FourthSideTabPage)
        Me._mainTabControl.Controls.Add(Me._firstSideMultiTabPage)
        Me._mainTabControl.Controls.Add(Me._powerOfAttorneyTabPage)
        Me._mainTabControl.Location = New System.Drawing.Point(0, 106)
        Me._mainTabControl.Name = "_mainTabControl"
        Me._mainTabControl.SelectedIndex = 0
        Me._mainTabControl.Size = New System.Drawing.Size(692, 590)
        Me._mainTabControl.TabIndex = 134
        '
        '_sheetType1FirstSideTabPage
        '
        Me._sheetType1FirstSideTabPage.AutoScroll = True
        Me._sheetType1FirstSideTabPage.Controls.Add(Me._1containerFirstSidePanel)
        Me._sheetType1FirstSideTabPage.Location = New System.Drawing.Point(4, 22)
        Me._sheetType1FirstSideTabPage.Margin = New System.Windows.Forms.Padding(0)
        Me._sheetType1FirstSideTabPage.Name = "_sheetType1FirstSideTabPage"
        Me._sheetType1FirstSideTabPage.Size = New System.Drawing.Size(684, 564)
        Me._sheetType1FirstSideTabPage.TabIndex = 0
        Me._sheetType1FirstSideTabPage.Text = "第一面"
        Me._sheetType1FirstSideTabPage.UseVisualStyleBackColor = True
        '
        '_1containerFirstSidePanel
        '
        Me._1containerFirstSidePanel.BackColor = System.Drawing.SystemColors.Control
        Me._1containerFirstSidePanel.Controls.Add(Me._1scheduledApplicationDate)
        Me._1containerFirstSidePanel.Controls.Add(Me.TableLayoutPanel2)
        Me._1containerFirstSidePanel.Controls.Add(Me.TableLayoutPanel1)
        Me._1containerFirstSidePanel.Controls.Add(Me._1destinationTextbox)
        Me._1containerFirstSidePanel.Controls.Add(Me.Label3)
        Me._1containerFirstSidePanel.Controls.Add(Me._1typeLabel)
        Me._1containerFirstSidePanel.Controls.Add(Me.Label2)
        Me._1containerFirstSidePanel.Controls.Add(Me.Label21)
        Me._1containerFirstSidePanel.Controls.Add(Me.Label10)
        Me._1containerFirstSidePanel.Controls.Add(Me.Label25)
        Me._1containerFirstSidePanel.Controls.Add(Me.Label24)
        Me._1containerFirstSidePanel.Controls.Add(Me.Label23)
        Me._1containerFirstSidePanel.Controls.Add(Me.Label22)
        Me._1containerFirstSidePanel.Controls.Add(Me.Label9)
        Me._1containerFirstSidePanel.Controls.Add(Me.Label1)
        Me._1containerFirstSidePanel.Location = New System.Drawing.Point(6, 6)
        Me._1containerFirstSidePanel.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me._1containerFirstSidePanel.Name = "_1containerFirstSidePanel"
        Me._1containerFirstSidePanel.Size = New System.Drawing.Size(654, 742)
        Me._1containerFirstSidePanel.TabIndex = 83
        '
        '_1scheduledApplicationDate
        '
        Me._1scheduledApplicationDate.CustomFormat = " "
        Me._1scheduledApplicationDate.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1scheduledApplicationDate.Location = New System.Drawing.Point(500, 152)
        Me._1scheduledApplicationDate.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._1scheduledApplicationDate.Name = "_1scheduledApplicationDate"
        Me._1scheduledApplicationDate.Size = New System.Drawing.Size(137, 20)
        Me._1scheduledApplicationDate.TabIndex = 280
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 301.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(43, 410)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(557, 94)
        Me.TableLayoutPanel2.TabIndex = 206
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(303, 24)
        Me.Label20.Margin = New System.Windows.Forms.Padding(0)
        Me.Label20.Name = "Label20"
        Me.TableLayoutPanel2.SetRowSpan(Me.Label20, 3)
        Me.Label20.Size = New System.Drawing.Size(253, 69)
        Me.Label20.TabIndex = 10
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(152, 70)
        Me.Label18.Margin = New System.Windows.Forms.Padding(0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(150, 23)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "係員氏名"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(1, 70)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(150, 23)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "係員氏名"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(152, 47)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(150, 22)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "第　　　　　　　　号"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(1, 47)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 22)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "第　　　　　　　　号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(152, 24)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(150, 22)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "　　　年　　月　　日"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(1, 24)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(150, 22)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "　　　年　　月　　日"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(303, 1)
        Me.Label19.Margin = New System.Windows.Forms.Padding(0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(253, 22)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "決　裁　欄"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(152, 1)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 22)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "認　定　番　号　欄"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(1, 1)
        Me.Label11.Margin = New System.Windows.Forms.Padding(0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(150, 22)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "受　付　欄"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me._1nameTextbox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me._1applicantNameTextbox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me._1applicantAddressPanel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(247, 220)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(390, 87)
        Me.TableLayoutPanel1.TabIndex = 205
        '
        '_1nameTextbox
        '
        Me._1nameTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1nameTextbox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1nameTextbox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1nameTextbox.Location = New System.Drawing.Point(160, 67)
        Me._1nameTextbox.Margin = New System.Windows.Forms.Padding(0)
        Me._1nameTextbox.MaxLength = 80
        Me._1nameTextbox.Name = "_1nameTextbox"
        Me._1nameTextbox.Size = New System.Drawing.Size(230, 20)
        Me._1nameTextbox.TabIndex = 284
        Me._1nameTextbox.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_1applicantNameTextbox
        '
        Me._1applicantNameTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1applicantNameTextbox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1applicantNameTextbox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1applicantNameTextbox.Location = New System.Drawing.Point(160, 43)
        Me._1applicantNameTextbox.Margin = New System.Windows.Forms.Padding(0)
        Me._1applicantNameTextbox.MaxLength = 80
        Me._1applicantNameTextbox.Name = "_1applicantNameTextbox"
        Me._1applicantNameTextbox.Size = New System.Drawing.Size(230, 20)
        Me._1applicantNameTextbox.TabIndex = 283
        Me._1applicantNameTextbox.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_1applicantAddressPanel
        '
        Me._1applicantAddressPanel.Controls.Add(Me._1applicantAddressTextbox1)
        Me._1applicantAddressPanel.Controls.Add(Me._1applicantAddressTextbox2)
        Me._1applicantAddressPanel.Location = New System.Drawing.Point(160, 0)
        Me._1applicantAddressPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._1applicantAddressPanel.Name = "_1applicantAddressPanel"
        Me._1applicantAddressPanel.Size = New System.Drawing.Size(230, 39)
        Me._1applicantAddressPanel.TabIndex = 282
        '
        '_1applicantAddressTextbox1
        '
        Me._1applicantAddressTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1applicantAddressTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1applicantAddressTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1applicantAddressTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._1applicantAddressTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._1applicantAddressTextbox1.MaxLength = 80
        Me._1applicantAddressTextbox1.Name = "_1applicantAddressTextbox1"
        Me._1applicantAddressTextbox1.Size = New System.Drawing.Size(230, 20)
        Me._1applicantAddressTextbox1.TabIndex = 209
        Me._1applicantAddressTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_1applicantAddressTextbox2
        '
        Me._1applicantAddressTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1applicantAddressTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1applicantAddressTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1applicantAddressTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._1applicantAddressTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._1applicantAddressTextbox2.MaxLength = 80
        Me._1applicantAddressTextbox2.Name = "_1applicantAddressTextbox2"
        Me._1applicantAddressTextbox2.Size = New System.Drawing.Size(230, 20)
        Me._1applicantAddressTextbox2.TabIndex = 210
        Me._1applicantAddressTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 43)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 20)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "申請者の氏名又は名称"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 67)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 20)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "代表者の氏名"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 39)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "申請者の住所又は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "主たる事業所の所在地"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1destinationTextbox
        '
        Me._1destinationTextbox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1destinationTextbox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1destinationTextbox.Location = New System.Drawing.Point(41, 187)
        Me._1destinationTextbox.MaxLength = 30
        Me._1destinationTextbox.Name = "_1destinationTextbox"
        Me._1destinationTextbox.Size = New System.Drawing.Size(231, 20)
        Me._1destinationTextbox.TabIndex = 204
        Me._1destinationTextbox.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(237, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(189, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "認　　定　　申　　請　　書"
        '
        '_1typeLabel
        '
        Me._1typeLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1typeLabel.Location = New System.Drawing.Point(222, 114)
        Me._1typeLabel.Name = "_1typeLabel"
        Me._1typeLabel.Size = New System.Drawing.Size(217, 25)
        Me._1typeLabel.TabIndex = 0
        Me._1typeLabel.Text = "（新　築　／　増　築・改　築）"
        Me._1typeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(292, 56)
        Me.Label2.Name = "Label2"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
    End Sub

End Class
End Namespace
