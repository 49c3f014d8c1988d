Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LongTermApplication
    Inherits LongTermWorkPageFormBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _applicant4NameTextbox1 As System.Windows.Forms.TextBox
    Friend WithEvents _applicant4NameTextbox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents _applicant4AddressTextbox1 As System.Windows.Forms.TextBox
    Friend WithEvents _applicant4AddressTextbox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents _applicant3NameTextbox1 As System.Windows.Forms.TextBox
    Friend WithEvents _applicant3NameTextbox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents _applicant3AddressTextbox1 As System.Windows.Forms.TextBox
    Friend WithEvents _applicant3AddressTextbox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents Label194 As System.Windows.Forms.Label
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents Label189 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel27 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label196 As System.Windows.Forms.Label
    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    ''' <summary>
    ''' This yes/no pair exists only on the _4 side. The _1 side has _1apartmentHouseCheckBox and
    ''' _1waterCementRatioCheckBox1 instead, so the two sides cannot be read with the same field
    ''' list.
    ''' </summary>
    Friend WithEvents _4apartmentManageCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents _4noApartmentManageCheckbox As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The designer never sets this list, so it is Nothing until code assigns it, and any use
    ''' before that throws a NullReferenceException.
    ''' </summary>
    Private _checkManagers As List(Of CheckGroupManager)
    ''' <summary>
    ''' An Enum field starts at the underlying value 0, whether or not a member has that value, so
    ''' reading it before it is assigned gives 0 rather than a chosen application type.
    ''' </summary>
    Private _longTermApplianceType As Belsara.PrintDocumentObjects.LongTermApplianceTypes

End Class
End Namespace
