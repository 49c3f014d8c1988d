' Declares the designer-generated half of a work-page form derived from UnitWorkPageFormBase:
' panels, group boxes, check boxes, labels and text boxes held as WithEvents fields, plus a
' private list of CheckGroupManager objects. The Dispose override releases the designer's
' component container before handing off to the base class, so teardown runs from this class up to
' its base.
Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UnitOldPersonExclusive
    Inherits UnitWorkPageFormBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being WithEvents, each control field lets Handles clauses bind to its events, and assigning
    ''' a new control to the field moves those handlers to it automatically.
    ''' </summary>
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Typed as the project's own GroupCheckBox rather than a standard WinForms control, unlike the
    ''' other check boxes declared here.
    ''' </summary>
    Friend WithEvents _rankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox

    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _outOfLifespaceCheckBox As CheckBox
    Friend WithEvents _outOfLifespaceLabel As Label
    Friend WithEvents _headerLabel3 As Label
    Friend WithEvents _notApplicableStairsCheckBox As CheckBox
    Friend WithEvents _specialBedroomAreaCheckBox As CheckBox
    Friend WithEvents _balconyHandrailCheckBox As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents _antiFallHandrailCheckBox As CheckBox
    Friend WithEvents _balconyHandrailLabel As Label
    Friend WithEvents _handrailSetupCheckBox As CheckBox
    Friend WithEvents _antiFallHandrailLabel As Label
    Friend WithEvents _stairsWidthCheckBox As CheckBox
    Friend WithEvents _handrailSetupLabel As Label
    Friend WithEvents _stairsWidthLabel As Label
    Friend WithEvents _headerLabel5 As Label
    Friend WithEvents _headerLabel4 As Label
    ''' <summary>
    ''' Each _block...Panel field is a separate Panel, so a group of related inputs can be shown,
    ''' hidden or laid out by setting properties on that one panel.
    ''' </summary>
    Friend WithEvents _blockRoomDimensionPanel As Panel
    Friend WithEvents _bathroomDimensionCheckBox As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents _headerLabel6 As Label
    ''' <summary>
    ''' Check boxes sharing a prefix with a group box field are numbered from 1, such as
    ''' _slopeCheckBox1 to _slopeCheckBox3 next to _slopeGroupBox; keep that numbering if you add
    ''' options.
    ''' </summary>
    Friend WithEvents _toiletDimensionGroupBox As GroupBox
    Friend WithEvents _toiletDimensionCheckBox1 As CheckBox
    Friend WithEvents _toiletDimensionCheckBox2 As CheckBox
    Friend WithEvents _passageWidthCheckBox As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents _lifeSpaceGroupBox As GroupBox
    Friend WithEvents _lifeSpaceCheckBox1 As CheckBox
    Friend WithEvents _blockRoomArrangementPanel As Panel
    Friend WithEvents _headerLabel1 As Label
    Friend WithEvents _blockPassageWidthPanel As Panel
    Friend WithEvents _blockHandrailPanel As Panel
    Friend WithEvents _blockStairsPanel As Panel
    Friend WithEvents _blockDifferenceLevelPanel As Panel
    Friend WithEvents _roomArrangementGroupBox As GroupBox
    Friend WithEvents _roomArrangementCheckBox2 As CheckBox
    Friend WithEvents _roomArrangementCheckBox1 As CheckBox
    Friend WithEvents _lifeSpaceCheckBox2 As CheckBox
    Friend WithEvents _slopeGroupBox As GroupBox
    Friend WithEvents _slopeCheckBox2 As CheckBox
    Friend WithEvents _slopeCheckBox1 As CheckBox
    Friend WithEvents _slopeCheckBox3 As CheckBox
    Friend WithEvents _riserGroupBox As GroupBox
    Friend WithEvents _riserCheckBox2 As CheckBox
    Friend WithEvents _riserCheckBox1 As CheckBox
    Friend WithEvents _formGroupBox As GroupBox
    Friend WithEvents _formCheckBox2 As CheckBox
    Friend WithEvents _formCheckBox1 As CheckBox
    Friend WithEvents _formCheckBox3 As CheckBox
    Friend WithEvents _antiSlipGroupBox As GroupBox
    Friend WithEvents _antiSlipCheckBox2 As CheckBox
    Friend WithEvents _antiSlipCheckBox1 As CheckBox
    Friend WithEvents _nosingGroupBox As GroupBox
    Friend WithEvents _nosingCheckBox2 As CheckBox
    Friend WithEvents _nosingCheckBox1 As CheckBox
    Friend WithEvents _doorwayWidthGroupBox As GroupBox
    Friend WithEvents _doorwayWidthCheckBox2 As CheckBox
    Friend WithEvents _doorwayWidthCheckBox1 As CheckBox
    Friend WithEvents _doorwayWidthCheckBox3 As CheckBox
    Friend WithEvents _splitterPanel1 As Panel
    Friend WithEvents _splitterPanel2 As Panel
    ''' <summary>
    ''' Pairs numbered description labels and text boxes (1 to 3) with five numbered description
    ''' check boxes under one header label.
    ''' </summary>
    Friend WithEvents _descriptionPanel As Panel
    Friend WithEvents _descriptionLabel3 As Label
    Friend WithEvents _descriptionLabel2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents _descriptionLabel1 As Label
    Friend WithEvents _descriptionTextBox3 As TextBox
    Friend WithEvents _descriptionTextBox2 As TextBox
    Friend WithEvents _descriptionTextBox1 As TextBox
    Friend WithEvents _descriptionCheckBox5 As CheckBox
    Friend WithEvents _descriptionCheckBox4 As CheckBox
    Friend WithEvents _descriptionCheckBox3 As CheckBox
    Friend WithEvents _descriptionCheckBox2 As CheckBox
    Friend WithEvents _descriptionCheckBox1 As CheckBox
    Friend WithEvents _descriptionHeaderLabel As Label
    Friend WithEvents _multiSelectableLabel1 As Label
    Friend WithEvents _stairsMessageLabel As Label
    Friend WithEvents _multiSelectableLabel2 As Label
    Friend WithEvents _multiSelectableLabel3 As Label
    Friend WithEvents _splitterPanel3 As Panel
    Friend WithEvents _riserCheckBox3 As CheckBox

    ''' <summary>
    ''' Has no initializer, so it is Nothing until assigned; any code that enumerates it must run
    ''' after that assignment.
    ''' </summary>
    Private _checkManagers As List(Of CheckGroupManager)

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing when the form holds no non-control components, so the
            ' check avoids a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so the base form still releases its controls and window handle even
            ' if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
