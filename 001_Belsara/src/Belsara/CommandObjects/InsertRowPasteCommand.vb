' Defines a hidden insert-paste command whose caption changes with the current AppClipboard state.
' Like the other edit commands, it targets a bound EditManager or the active work page's manager.
' Its Click calls Paste with True.
Imports System.Windows.Forms
Imports Belsara.Utilitys

Namespace Belsara.CommandObjects

    Public Class InsertRowPasteCommand
        Inherits Command

        ''' <summary>
        ''' Nothing unless passed to the three-argument constructor; it decides which manager
        ''' Enabled and Click use.
        ''' </summary>
        Private _editManager As Belsara.ElTabelle.EditManager = Nothing

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image, ByVal editManager As Belsara.ElTabelle.EditManager)
            MyBase.New(ownerCollection, image)
            Me._editManager = editManager
        End Sub

        ''' <summary>
        ''' The caption is built from three parts: a phrase for the Copy or Cut work type, a word
        ''' for cell, row or column data, and a fixed insert suffix. For example, Copy with Row data
        ''' gives the copied phrase, then the row word, then the suffix. A value that matches no
        ''' case leaves its part empty, so an unrecognised clipboard state yields only the suffix.
        ''' </summary>
        Public Overrides ReadOnly Property Text() As String
            Get
                Dim s As String = ""
                Select Case AppClipboard.WorkType
                    Case AppClipboardWorkTypes.Copy : s = "コピーした"
                    Case AppClipboardWorkTypes.Cut : s = "切り取った"
                End Select

                Select Case AppClipboard.SheetDataType
                    Case AppClipboardSheetDataTypes.Cell : s = s & "セル"
                    Case AppClipboardSheetDataTypes.Row : s = s & "行"
                    Case AppClipboardSheetDataTypes.Column : s = s & "列"
                End Select

                s = s & "の挿入"
                Return s
            End Get
        End Property


        ''' <summary>
        ''' Follows the shared EditManager.InsertRowPasteEnabled flag. Without a bound manager it is
        ''' False when no work page is active.
        ''' </summary>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Dim result As Boolean = False
                If Me._editManager Is Nothing Then
                    If Me.Root.ActiveWorkPage IsNot Nothing Then
                        result = Belsara.ElTabelle.EditManager.InsertRowPasteEnabled
                    End If
                Else
                    result = Belsara.ElTabelle.EditManager.InsertRowPasteEnabled
                End If
                Return result
            End Get
        End Property

        ''' <summary>
        ''' Always False, so the command stays out of view while its caption and enabled state can
        ''' still be read.
        ''' </summary>
        Public Overrides ReadOnly Property Visible() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Both branches pass True to Paste. The unbound branch needs the active page that Enabled
        ''' checks.
        ''' </summary>
        Public Overrides Sub Click()
            If Me._editManager Is Nothing Then
                Me.Root.ActiveWorkPage.EditManager.Paste(True)
            Else
                Me._editManager.Paste(True)
            End If
        End Sub
    End Class
End Namespace
