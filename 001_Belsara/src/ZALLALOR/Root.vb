Namespace ZALLALOR
    ''' <summary>
    ''' アプリケーションオブジェクト（コマンド、ページ、ダイアログから参照される）
    ''' </summary>
    Public Class Root
        ''' <summary>
        ''' Assigned by the MainWindow constructor rather than here, so it is Nothing until that
        ''' window exists.
        ''' </summary>
        Public Property MainWindow As MainWindow
        Public Property AppConfig As AppConfig
        Public Property TemporaryFiles As Belsara.BaseCollections.TemporaryFiles
        Public Property Documents As Belsara.DocumentObjects.Documents
        Public Property Commands As Belsara.CommandObjects.Commands
        Public Property Dialogs As Belsara.DialogObjects.Dialogs
        Public Property CommonData As Belsara.CommonDataObjects.CommonData
        Public Property HelpProvider As HelpProvider
        ''' <summary>
        ''' The constructor overwrites this with the system default printer's name.
        ''' </summary>
        Public Property ActivePrinterName As String = ""
        Public Property EditMode As EditModeKeys = EditModeKeys.None
        ''' <summary>
        ''' SetHelpTopic updates this to the topic most recently assigned to a control.
        ''' </summary>
        Public Property CurrentHelpTopicID As HelpTopicIDs = HelpTopicIDs.none

        ' 起動: 設定、一時ファイル、物件、コマンド、ダイアログ、ユーザーマスター、ヘルプ、既定のプリンターの順に作る
        Public Sub New()
            ' Settings live in a per-user local application data folder named ProductShortName.
            ' CreateDirectory does nothing if the folder already exists, so AppConfig can rely on
            ' it being there.
            Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), Constants.ProductShortName)
            IO.Directory.CreateDirectory(folder)
            AppConfig = New AppConfig(folder)
            TemporaryFiles = New Belsara.BaseCollections.TemporaryFiles()
            ' Order matters. Documents, Commands and Dialogs receive Me while it is only partly
            ' built. AppConfig comes first because later steps read CommonFilePath from it.
            Documents = New Belsara.DocumentObjects.Documents(Me)
            Commands = New Belsara.CommandObjects.Commands(Me)
            Dialogs = New Belsara.DialogObjects.Dialogs(Me)
            ' Builds a collection and keeps the single CommonData added to it as the application's
            ' master data.
            CommonData = New Belsara.CommonDataObjects.CommonDatas(Me).Add()
            Dim commonFile As String = IO.Path.Combine(AppConfig.CommonFilePath, Belsara.CommonDataObjects.CommonData.CommonFileName & Belsara.CommonDataObjects.CommonData.DefaultFileExtension)
            ' A fresh master file is saved only when opening fails and the file does not exist. A
            ' file that exists but fails to open is left alone, not overwritten.
            If Not CommonData.Open(commonFile) AndAlso Not IO.File.Exists(commonFile) Then
                IO.Directory.CreateDirectory(AppConfig.CommonFilePath)
                CommonData.Save()
            End If
            ' Help is read from Help.html in the executable's folder.
            HelpProvider = New HelpProvider() With {.HelpNamespace = IO.Path.Combine(Application.StartupPath, "Help.html")}
            ' A new PrinterSettings starts on the default printer, so this records the default
            ' printer at startup.
            ActivePrinterName = New Drawing.Printing.PrinterSettings().PrinterName
        End Sub

        ''' <summary>
        ''' Nothing when the collection has no active item.
        ''' </summary>
        Public ReadOnly Property ActiveDocument() As Belsara.DocumentObjects.Document
            Get
                Return Documents.ActiveItem
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing instead of failing when no document is active.
        ''' </summary>
        Public ReadOnly Property ActiveWorkPage() As WorkPage
            Get
                If ActiveDocument Is Nothing Then Return Nothing
                Return ActiveDocument.ActiveWorkPage
            End Get
        End Property

        ' コントロールのヘルプトピックを設定する（F1 で表示）
        Public Sub SetHelpTopic(ByVal control As Control, ByVal topicID As HelpTopicIDs)
            ' Writes the backing field directly, then sets TopicId navigation with the enum's
            ' numeric value as the keyword. F1 on the control then opens that topic.
            _CurrentHelpTopicID = topicID
            HelpProvider.SetHelpNavigator(control, HelpNavigator.TopicId)
            HelpProvider.SetHelpKeyword(control, CInt(topicID).ToString())
            HelpProvider.SetShowHelp(control, True)
        End Sub

        Public NotInheritable Class Constants
            ''' <summary>
            ''' Name of the settings folder under local application data.
            ''' </summary>
            Public Const ProductShortName As String = "ZALLALOR"
            Public Const ExcelSheetPassword As String = "<EXCEL_SHEET_PASSWORD>"
        End Class
    End Class
End Namespace
