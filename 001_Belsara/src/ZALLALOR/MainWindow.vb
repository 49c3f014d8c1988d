' Declares the designer-side half of a Windows Forms main window: its child controls as WithEvents
' fields, a set of protected state fields, and the Dispose override that releases the designer's
' component container. Because the control fields are WithEvents, any method with a Handles clause
' on one of them is attached or detached automatically whenever that field is assigned. The state
' fields are only declared here, and Dispose is the only method in this part of the class.
Imports Belsara.ElTabelle
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.DocumentObjects
Imports Belsara.DocumentObjects.Base
Imports Belsara.DocumentObjects.IF.Accept
Imports Belsara.DocumentObjects.IF.Renewal
Imports Belsara.DocumentObjects.IF.Maintenance
Imports Belsara.DocumentObjects.IF.Light
Imports Belsara.DocumentObjects.IF.Air
Imports Belsara.DocumentObjects.IF.Thermal
Imports Belsara.DocumentObjects.IF.Sound
Imports Belsara.DocumentObjects.IF.Security
Imports Belsara.DocumentObjects.IF.EvaluatedSheet_MR
Imports Belsara.DocumentObjects.IF.Structure
Imports Belsara.DocumentObjects.IF.Update
Imports Belsara.DocumentObjects.IF.Deterioration
Imports Belsara.DocumentObjects.IF.EvaluatedSheet_F
Imports Belsara.DocumentObjects.IF.ApplyLifeExtension
Imports Belsara.DocumentObjects.IF.Evaluate.Building
Imports Belsara.ElTabelle.Services
Imports Belsara.Utility
Imports Belsara.ExcelLateBinding
Imports ZALLALOR.IF.MainWindow
Imports Belsara.DocumentObjects.IF
Imports System
Imports System.Windows.Forms
Namespace ZALLALOR

    ''' <summary>
    ''' MainWindowのPartial Class
    ''' </summary>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class MainWindow
        Inherits System.Windows.Forms.Form

        'Windows フォーム デザイナーで必要です。
        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' Friend makes these controls reachable from any code in the same assembly, not only from
        ''' this form. Assigning a new control to one of these WithEvents fields unhooks
        ''' Handles-based handlers from the old instance and hooks them to the new one, so swapping
        ''' a control at runtime keeps its handlers working.
        ''' </summary>
        Friend WithEvents _menuBuildingMaintenanceButton As System.Windows.Forms.Button
        Friend WithEvents _menuBuildingDeterirationButton As System.Windows.Forms.Button
        Friend WithEvents _menuBuildingFireButton As System.Windows.Forms.Button
        Friend WithEvents _menuBuildingStructureButton As System.Windows.Forms.Button
        Friend WithEvents _menuConfirmResultLabel As System.Windows.Forms.Label
        Friend WithEvents _menuDiagramLabel As System.Windows.Forms.Label
        Friend WithEvents _menuApplicationLabel As System.Windows.Forms.Label
        Friend WithEvents _menuConfirmResultButton As System.Windows.Forms.Button
        Friend WithEvents _menuDiagramButton As System.Windows.Forms.Button
        Friend WithEvents _menuApplicationButton As System.Windows.Forms.Button
        Friend WithEvents _menuUnitOldPersonCommonLabel As System.Windows.Forms.Label
        Friend WithEvents _menuUnitOldPersonCommonButton As System.Windows.Forms.Button
        Friend WithEvents _projectNameLabel As System.Windows.Forms.Label
        ''' <summary>
        ''' Panels such as this one are containers, so hiding or disabling a panel also hides or
        ''' disables every control placed inside it.
        ''' </summary>
        Friend WithEvents _menuButtonPanel As System.Windows.Forms.Panel
        Friend WithEvents _outputXMLButton As System.Windows.Forms.Button
        Friend WithEvents _saveFileDialog As System.Windows.Forms.SaveFileDialog
        Friend WithEvents _evaluatedButton As System.Windows.Forms.Button
        Friend WithEvents _evaluatedToolStripLabel As System.Windows.Forms.ToolStripLabel
        Friend WithEvents _modifyDisplayItemButton As System.Windows.Forms.Button
        Friend WithEvents _modifyDisplayItemLabel As System.Windows.Forms.Label
        Friend WithEvents _modifyDesignButton As System.Windows.Forms.Button
        Friend WithEvents _projectModePictureBox As System.Windows.Forms.PictureBox
        Friend WithEvents _evaluatedPictureBox As System.Windows.Forms.PictureBox
        Friend WithEvents _informationPanePanel As System.Windows.Forms.Panel
        Friend WithEvents _functionPanel As System.Windows.Forms.Panel
        Friend WithEvents _betweenCheckButton As System.Windows.Forms.Button
        ''' <summary>
        ''' This field name starts in lower case, unlike the underscore-prefixed fields around it;
        ''' code that refers to it must use the name exactly as written.
        ''' </summary>
        Friend WithEvents browsNewMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _startConstructionButton As System.Windows.Forms.Button
        Friend WithEvents _exportConstructionDocumentButton As System.Windows.Forms.Button
        Friend WithEvents _constructionModePanel As System.Windows.Forms.Panel
        Friend WithEvents _modifyListButton As System.Windows.Forms.Button
        Friend WithEvents _startModifyButton As System.Windows.Forms.Button
        Friend WithEvents _designModePanel As System.Windows.Forms.Panel
        Friend WithEvents _modifyCountLabel As System.Windows.Forms.Label
        Friend WithEvents _designModeControlPanel As System.Windows.Forms.Panel
        Friend WithEvents _startModifyConstructionButton As System.Windows.Forms.Button
        Friend WithEvents _exportConstructionDocumentButton2 As System.Windows.Forms.Button
        Friend WithEvents _updateHistoryMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _versionToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
        Friend WithEvents _projectStateLabel As System.Windows.Forms.Label
        Friend WithEvents _menuEvaluationItemSelectLabel As System.Windows.Forms.Label
        Friend WithEvents _menuEvaluationItemSelectButton As System.Windows.Forms.Button
        Friend WithEvents _menuLiquefactionLabel As System.Windows.Forms.Label
        Friend WithEvents _menuLiquefactionButton As System.Windows.Forms.Button
        Friend WithEvents _unitEvaluateItemSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents _outputXMLPublicButton As System.Windows.Forms.Button
        Friend WithEvents _importDesignDocumentButton As System.Windows.Forms.Button
        Friend WithEvents _menuLongTermLabel As System.Windows.Forms.Label
        Friend WithEvents _menuLongTermButton As System.Windows.Forms.Button
        Friend WithEvents _longTermDummyLabel As System.Windows.Forms.Label
        Friend WithEvents _requestTimeSelectPanel As System.Windows.Forms.Panel
        Friend WithEvents _changeRequestTimeButton As System.Windows.Forms.Button
        ''' <summary>
        ''' Each of these buttons is a separate field, so each can have its own Handles handler
        ''' rather than one handler that checks the sender.
        ''' </summary>
        Friend WithEvents _select20220401AfterButton As System.Windows.Forms.Button
        Friend WithEvents _selectRequestTimeLabel As System.Windows.Forms.Label
        Friend WithEvents _select20220220AfterButton As System.Windows.Forms.Button
        Friend WithEvents _select20220219BeforeButton As System.Windows.Forms.Button
        Friend WithEvents _requestTimeSelectLabel As System.Windows.Forms.Label
        Friend WithEvents _explainApplyLongTermLabel As System.Windows.Forms.Label
        Friend WithEvents _mainWindowToolTip As System.Windows.Forms.ToolTip
        Friend WithEvents _selectDateExplainButton As System.Windows.Forms.Button
        Friend WithEvents _select20221001AfterButton As System.Windows.Forms.Button
        Friend WithEvents _select20230401AfterButton As System.Windows.Forms.Button

        ''' <summary>
        ''' The protected fields below are visible to derived forms. They are not initialised here,
        ''' so until assigned this one holds FormWindowState.Normal, which is the enum's zero value.
        ''' </summary>
        Protected startWindowState As FormWindowState
        ''' <summary>
        ''' Starts as False until some code sets it.
        ''' </summary>
        Protected _closed As Boolean

        ''' <summary>
        ''' Nothing until assigned, so any code that runs before assignment must check for Nothing
        ''' before using it.
        ''' </summary>
        Protected _root As Root

        Protected _commandLineFilePath As String
        ''' <summary>
        ''' A reference field with no New, so it stays Nothing until assigned.
        ''' </summary>
        Protected _documents As Belsara.DocumentObjects.Documents
        Protected editManager As Belsara.ElTabelle.EditManager
        ''' <summary>
        ''' The list is not created here. Calling Add before a List is assigned to this field would
        ''' throw a NullReferenceException.
        ''' </summary>
        Protected toolStripItems As List(Of ToolStripItem)


        ''' <summary>
        ''' Defaults to False when the form is constructed.
        ''' </summary>
        Protected _noEvaluate As Boolean

        ''' <summary>
        ''' Holds the default value of its type until some code assigns it.
        ''' </summary>
        Protected _beforeTime As TimingOfApplicationKeys


        ''' <summary>
        ''' リソースをクリーンアップします。
        ''' </summary>
        ''' <param name="disposing">マネージ リソースが破棄される場合 true、破棄されない場合は false です。</param>
        ''' <remarks></remarks>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Try/Finally makes sure the base form is always disposed, even if disposing the
            ' component container throws.
            Try
                ' When disposing is False, the call comes from the finalizer, and other managed
                ' objects may already have been finalized, so the container is left alone. The
                ' Nothing check covers a form whose container was never assigned.
                If disposing AndAlso (Not components Is Nothing) Then
                    components.Dispose()
                End If
            Finally
                ' The base Form releases its window handle and disposes its child controls, so the
                ' WithEvents controls above are cleaned up here and not in the container call.
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class
End Namespace
