Namespace ZALLALOR
Partial Class ApplicationSummary
    Inherits ZALLALOR.WorkPageFormBase

    Friend WithEvents _tabControl As System.Windows.Forms.TabControl
    Friend WithEvents _pageDefault As System.Windows.Forms.TabPage
    Friend WithEvents _pageApplicant As System.Windows.Forms.TabPage
    Friend WithEvents _pageClient As System.Windows.Forms.TabPage
    Friend WithEvents _pageDesigner As System.Windows.Forms.TabPage
    Friend WithEvents _scrollPanel As System.Windows.Forms.Panel
    Friend WithEvents _registDesigner As System.Windows.Forms.Button
    Friend WithEvents _referDesigner As System.Windows.Forms.Button
    Friend WithEvents _registClient As System.Windows.Forms.Button
    Friend WithEvents _referClient As System.Windows.Forms.Button
    Friend WithEvents _client As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _registAgent As System.Windows.Forms.Button
    Friend WithEvents _referAgent As System.Windows.Forms.Button
    Friend WithEvents _agent As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _registApplicant As System.Windows.Forms.Button
    Friend WithEvents _referApplicant As System.Windows.Forms.Button
    Friend WithEvents _applicant As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _memo As System.Windows.Forms.TextBox
    Friend WithEvents _scrollPanelApplicants As System.Windows.Forms.Panel
    Friend WithEvents _registApplicantsPart4 As System.Windows.Forms.Button
    Friend WithEvents _referApplicantsPart4 As System.Windows.Forms.Button
    Friend WithEvents _registApplicantsPart3 As System.Windows.Forms.Button
    Friend WithEvents _referApplicantsPart3 As System.Windows.Forms.Button
    Friend WithEvents _registApplicantsPart2 As System.Windows.Forms.Button
    Friend WithEvents _referApplicantsPart2 As System.Windows.Forms.Button
    Friend WithEvents _registApplicantsPart1 As System.Windows.Forms.Button
    Friend WithEvents _referApplicantsPart1 As System.Windows.Forms.Button
    Friend WithEvents _registApplicantsPart5 As System.Windows.Forms.Button
    Friend WithEvents _referApplicantsPart5 As System.Windows.Forms.Button
    Friend WithEvents _applicantsMemo As System.Windows.Forms.TextBox
    Friend WithEvents _scrollPanelClients As System.Windows.Forms.Panel
    Friend WithEvents _clientsMemo As System.Windows.Forms.TextBox
    Friend WithEvents _registClientsPart5 As System.Windows.Forms.Button
    Friend WithEvents _referClientsPart5 As System.Windows.Forms.Button
    Friend WithEvents _registAgentsPart4 As System.Windows.Forms.Button
    Friend WithEvents _referAgentsPart4 As System.Windows.Forms.Button
    Friend WithEvents _registClientsPart3 As System.Windows.Forms.Button
    Friend WithEvents _referClientsPart3 As System.Windows.Forms.Button
    Friend WithEvents _registClientsPart2 As System.Windows.Forms.Button
    Friend WithEvents _referClientsPart2 As System.Windows.Forms.Button
    Friend WithEvents _registClientsPart1 As System.Windows.Forms.Button
    Friend WithEvents _referClientsPart1 As System.Windows.Forms.Button
    Friend WithEvents _scrollPanelDesigners As System.Windows.Forms.Panel
    Friend WithEvents _designersMemo As System.Windows.Forms.TextBox
    Friend WithEvents _registDesignersPart1 As System.Windows.Forms.Button
    Friend WithEvents _referDesignersPart1 As System.Windows.Forms.Button
    Friend WithEvents _registDesignersPart5 As System.Windows.Forms.Button
    Friend WithEvents _referDesignersPart5 As System.Windows.Forms.Button
    Friend WithEvents _registDesignersPart4 As System.Windows.Forms.Button
    Friend WithEvents _referDesignersPart4 As System.Windows.Forms.Button
    Friend WithEvents _registDesignersPart3 As System.Windows.Forms.Button
    Friend WithEvents _referDesignersPart3 As System.Windows.Forms.Button
    Friend WithEvents _registDesignersPart2 As System.Windows.Forms.Button
    Friend WithEvents _referDesignersPart2 As System.Windows.Forms.Button
    Friend WithEvents _designer As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _headerLabelApplicantsPart1 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
End Class
End Namespace
