Namespace ZALLALOR
Partial Class ApplicationSummary
    Inherits WorkPageFormBase

    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel6 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelApplicantsPart3 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelApplicantsPart2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelApplicantsPart6 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelApplicantsPart5 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelApplicantsPart4 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelClientsPart1 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelClientsPart2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelClientsPart6 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelClientsPart5 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelClientsPart4 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelClientsPart3 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelDesignersPart5 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelDesignersPart4 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelDesignersPart3 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelDesignersPart2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelDesignersPart1 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelDesignersPart6 As System.Windows.Forms.Label
    Friend WithEvents _applicantsPart1 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _applicantsPart5 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _applicantsPart4 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _applicantsPart3 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _applicantsPart2 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _clientsPart1 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _clientsPart5 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _clientsPart4 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _clientsPart3 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _clientsPart2 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _designersPart1 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _designersPart5 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _designersPart4 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _designersPart3 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _designersPart2 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _scrollFooter As System.Windows.Forms.Label
    Friend WithEvents _scrollFooterApplicants As System.Windows.Forms.Label
    Friend WithEvents _scrollFooterClients As System.Windows.Forms.Label
    Friend WithEvents _scrollFooterDesigners As System.Windows.Forms.Label
    Friend WithEvents _copyApToCl As System.Windows.Forms.Button
    Friend WithEvents _copyAgToDe As System.Windows.Forms.Button
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _transfer5 As System.Windows.Forms.CheckBox
    Friend WithEvents _transfer4 As System.Windows.Forms.CheckBox
    Friend WithEvents _transfer3 As System.Windows.Forms.CheckBox
    Friend WithEvents _transfer2 As System.Windows.Forms.CheckBox
    Friend WithEvents _transfer1 As System.Windows.Forms.CheckBox
    Friend WithEvents tipsForSummary As System.Windows.Forms.ToolTip
    Friend WithEvents _specifiedSubstanceGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _specifiedSubstanceLabel2 As System.Windows.Forms.Label
    Friend WithEvents _specifiedSubstanceFormLabel As System.Windows.Forms.Label
    Friend WithEvents _specifiedSubstanceLabel1 As System.Windows.Forms.Label
    Friend WithEvents _specifiedSubstanceCheckBox4 As System.Windows.Forms.CheckBox
End Class
End Namespace
