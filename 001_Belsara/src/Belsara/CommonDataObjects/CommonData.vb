' Holds one user master document: six name collections and a sheet control config, plus the path,
' display text and read-only flag of the file they came from. Opening copies the file to a
' temporary file, checks the root element name and DataID, then LoadDocument hands each child of
' Datas to the matching collection by element name. Saving runs the other way: SaveDocument writes
' every collection into a new XML tree, saves it to a temporary file and copies that over the
' target. Save, SaveAs and Close all reach SaveDocument, and the owning CommonDatas tracks the
' active document through Activate and its ActiveItem property.
Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports Belsara.BaseCollections
Imports Belsara.CommonDataObjects.CommonData
Imports Belsara.Utilitys
Imports Belsara.Utilitys.XmlTools

Namespace Belsara.CommonDataObjects

    <Serializable()> _
    Public Class CommonData
        Inherits CountKeyObjectItemBase(Of CommonDatas, CommonData)

#Region " 共通データ "
        ''' <summary>
        ''' Set only while Activate assigns the owner's ActiveItem. The owner's setter calls back
        ''' into Activate, and this flag makes that nested call do nothing.
        ''' </summary>
        Protected activating As Boolean = False

#Region " フィールド "

        Protected _title As String = ""
        Protected _versionNum As String = ""
        Protected _text As String = ""
        Protected _filePath As String = ""
        ''' <summary>
        ''' Taken from the source file's attributes when opening. Save refuses to write while it is
        ''' True, and only a successful SaveDocument clears it.
        ''' </summary>
        Protected _fileReadOnly As Boolean = False

        ''' <summary>
        ''' The user master collections are created in the constructor, then read and written by
        ''' LoadDocument and SaveDocument under the Datas element.
        ''' </summary>
        Private _applicants As ApplicantCollection = Nothing
        Private _lightEnvironmentRooms As LightEnvironmentRoomCollection = Nothing
        Private _planTypeNames As PlanTypeNameCollection = Nothing
        Private _nonUnitRoomNames As NonUnitRoomNameCollection = Nothing
        Private _aboutLiquefaction As AboutLiquefactionCollection = Nothing
        Private _raterNames As RaterNames = Nothing

        ''' <summary>
        ''' Sheet defaults, stored under its own ControlConfigs element rather than under Datas.
        ''' </summary>
        Protected _controlConfig As Belsara.ElTabelle.ControlConfig = Nothing

        ''' <summary>
        ''' Used as the SaveAs dialog's default extension and filter, and appended to the default
        ''' save file name.
        ''' </summary>
        Public Shared ReadOnly DefaultFileExtension As String = ".velvodex"
        Public Shared ReadOnly Version_1_00_0000 As String = "1.00.0000"
        Public Shared ReadOnly Version_1_00_0001 As String = "1.00.0001"
        Public Shared ReadOnly Version_1_00_0002 As String = "1.00.0002"
        Public Shared ReadOnly Version_1_00_0003 As String = "1.00.0003"
        Public Shared ReadOnly Version_1_00_0004 As String = "1.00.0004"
        ''' <summary>
        ''' Base file name for a document that has no path yet; GetDefaultSaveFilePath combines it
        ''' with the configured folders.
        ''' </summary>
        Public Shared ReadOnly CommonFileName As String = "ZALLALOR Common File"

#End Region ' フィールド

#Region " コンストラクタ "

        Public Sub New(ByVal ownerCollection As CommonDatas, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
            _applicants = New ApplicantCollection(Me)
            _lightEnvironmentRooms = New LightEnvironmentRoomCollection(Me)
            _planTypeNames = New PlanTypeNameCollection(Me)
            _nonUnitRoomNames = New NonUnitRoomNameCollection(Me)
            _controlConfig = New Belsara.ElTabelle.ControlConfig()
            _aboutLiquefaction = New AboutLiquefactionCollection(Me)
            _raterNames = New RaterNames()
            ' The plan-type and non-unit room collections fill in default names in their own
            ' constructors. Saved is set last so the new document starts marked as saved.
            Saved = True
        End Sub

        ''' <summary>
        ''' Disposing writes nothing; Close saves first when asked to. If ActiveItem points here
        ''' it is cleared, which raises ActiveItemChanged with no document.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If Not _disposed Then
                If OwnerCollection.ActiveItem Is Me Then
                    OwnerCollection.ActiveItem = Nothing
                End If
                MyBase.Dispose(disposing)
            End If
        End Sub

#End Region ' コンストラクタ

#Region " プロパティ "

        Public Overridable ReadOnly Property Root() As ZALLALOR.Root
            Get
                ' Resolves through the owning CommonDatas, which drops its root when disposed.
                Return _ownerCollection.Root
            End Get
        End Property

#End Region ' プロパティ

#Region " アクティベート "

        Public Overridable Sub Activate()
            ' Does nothing if this item is already active or is being activated. Setting the
            ' owner's ActiveItem calls Activate on this item again; with activating True that
            ' nested call returns at once, and the owner's own flag stops the reverse path. Either
            ' entry point therefore finishes after one pass and one ActiveItemChanged event.
            If Me.OwnerCollection.ActiveItem IsNot Me AndAlso _
                    Activating = False Then
                activating = True
                _ownerCollection.ActiveItem = Me
                activating = False
            End If
        End Sub

#End Region ' アクティベート

#Region " フィールド処理 "

        ''' <summary>
        ''' Copies the fields directly rather than through the FilePath and Text setters, so the
        ''' path is not cleared and the saved flag is not touched.
        ''' </summary>
        Public Overloads Overrides Sub Import(item As CommonData)
            MyBase.Import(item)
            _title = item._title
            _versionNum = item._versionNum
            _text = item.Text
            _filePath = item.FilePath
        End Sub

        ''' <summary>
        ''' A new path also sets Text to its file name and marks the document unsaved. Example:
        ''' 'D:\work\a.velvodex' gives Text 'a.velvodex'.
        ''' </summary>
        Public Property FilePath() As String
            Get
                Return _filePath
            End Get
            Set(ByVal value As String)
                ' Assigning the same path changes nothing, so the document keeps its saved state.
                If _filePath <> value Then
                    _filePath = value
                    _text = IO.Path.GetFileName(_filePath)
                    _saved = False
                End If
            End Set
        End Property

        ''' <summary>
        ''' Renaming detaches the document from its file: the path is cleared, so the next Save goes
        ''' through SaveAs. Example: setting Text to 'draft' after opening 'D:\work\a.velvodex'
        ''' leaves FilePath empty.
        ''' </summary>
        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal Value As String)
                If _text <> Value Then
                    _text = Value
                    _filePath = ""
                    _saved = False
                End If
            End Set
        End Property

        Public ReadOnly Property FileReadOnly() As Boolean
            Get
                Return _fileReadOnly
            End Get
        End Property

        Public Overrides Property Saved() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)
                ' The FilePath and Text setters clear this flag; the constructor, LoadDocument and
                ' a successful SaveDocument set it.
                _saved = Value
            End Set
        End Property

#End Region ' フィールド処理

#End Region ' 共通データ

#Region " ユーザーマスター "

#Region " プロパティ "

        Public ReadOnly Property Applicants() As ApplicantCollection
            Get
                Return _applicants
            End Get
        End Property

        Public ReadOnly Property LightEnvironmentRooms As LightEnvironmentRoomCollection
            Get
                Return _lightEnvironmentRooms
            End Get
        End Property

        Public ReadOnly Property PlanTypeNames As PlanTypeNameCollection
            Get
                Return _planTypeNames
            End Get
        End Property

        Public ReadOnly Property NonUnitRoomNames As NonUnitRoomNameCollection
            Get
                Return _nonUnitRoomNames
            End Get
        End Property

        Public ReadOnly Property AboutLiquefaction As AboutLiquefactionCollection
            Get
                Return _aboutLiquefaction
            End Get
        End Property

        Public ReadOnly Property RaterNames As RaterNames
            Get
                Return _raterNames
            End Get
        End Property

#End Region ' プロパティ

#Region " 開く "

        ''' <summary>
        ''' Loads this document from filePath and returns True only when every check passes: the
        ''' file exists, copies to a temporary file, is not empty, parses as XML, and carries the
        ''' expected root name and DataID. Each failing check records its own OpenErrorType, but the
        ''' caller only sees False. LoadDocument's return value is not consulted, so sections it
        ''' could not read are reported by its own warning and the open still counts as successful.
        ''' </summary>
        Friend Function Open(ByVal filePath As String) As Boolean
            '失敗した時のエラータイプ
            Dim error_type As OpenErrorType = Belsara.CommonDataObjects.CommonData.OpenErrorType.Success

            'テンポラリファイル
            Dim temporaryFile As Belsara.BaseCollections.TemporaryFile = Nothing

            If IO.File.Exists(filePath) Then
                ' Read from the original file before copying, because the temporary copy has its
                ' attributes reset to Normal.
                _fileReadOnly = Belsara.Utilitys.XmlTools.IsFileReadOnly(filePath)
                ' Parsing works on a copy rather than on the original file.
                temporaryFile = CopyTemporaryFile(filePath)
                If temporaryFile IsNot Nothing Then
                    Dim fileInf As New System.IO.FileInfo(temporaryFile.FullPath)
                    ' A zero-length copy is reported as FileEmptyError instead of being handed to
                    ' the XML loader.
                    If fileInf.Length > 0 Then
                        Dim xmlDoc As Xml.XmlDocument = Belsara.Utilitys.XmlTools.LoadXml(temporaryFile.FullPath)
                        If xmlDoc IsNot Nothing Then
                            'ルート要素名とバージョンを取得する
                            Dim fileDataInfo As New FileTypeInfo()
                            ' A missing DataID or DataVersion attribute makes GetFileDataInfo
                            ' return False, which gives FileTypeError just as an unknown root name
                            ' or ID does.
                            If GetFileDataInfo(xmlDoc, fileDataInfo) Then
                                If CanLoad(fileDataInfo) Then
                                    'バージョンをコンバートしてから読み込む
                                    LoadDocument(fileDataInfo.DataVersion, xmlDoc)
                                Else
                                    error_type = Belsara.CommonDataObjects.CommonData.OpenErrorType.FileTypeError
                                End If
                            Else
                                error_type = OpenErrorType.FileTypeError
                            End If
                        Else
                            error_type = OpenErrorType.LoadError
                        End If
                    Else
                        error_type = OpenErrorType.FileEmptyError
                    End If
                Else
                    error_type = OpenErrorType.TemporaryCopyError
                End If
            Else
                error_type = OpenErrorType.NonFileError
            End If

            'ファイルパスを設定する
            Me.FilePath = filePath

            'テンポラリファイルを削除する。
            If temporaryFile IsNot Nothing Then
                ' The temporary file is unregistered and deleted whenever one was created; a
                ' failed delete is ignored.
                temporaryFile.OwnerCollection.Remove(temporaryFile)
                If IO.File.Exists(temporaryFile.FullPath) Then
                    Try
                        IO.File.Delete(temporaryFile.FullPath)
                    Catch ex As Exception
                    End Try
                End If
                temporaryFile = Nothing
            End If

            'エラーがあればFALSEを返す
            If error_type <> OpenErrorType.Success Then
                Return False
            End If

            Return True
        End Function

#Region " ユーザーマスターファイル を開く "

        ''' <summary>
        ''' テンポラリファイルにコピーする
        ''' </summary>
        ''' <param name="sourceFilePath"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Function CopyTemporaryFile(ByVal sourceFilePath As String) As Belsara.BaseCollections.TemporaryFile

            ' Registers a new temporary file with Root.TemporaryFiles, copies the source over it
            ' and sets its attributes to Normal, so a read-only or hidden source still gives a
            ' copy that can be read and deleted. On any failure the half-made entry is
            ' unregistered and deleted, and Nothing is returned, which Open reports as
            ' TemporaryCopyError.
            Dim temporaryFile As Belsara.BaseCollections.TemporaryFile = Nothing

            Try
                'テンポラリファイルを作成
                temporaryFile = Root.TemporaryFiles.AddFile()
                'テンポラリファイルにコピーする
                System.IO.File.Copy(sourceFilePath, temporaryFile.FullPath, True)
                System.IO.File.SetAttributes(temporaryFile.FullPath, System.IO.FileAttributes.Normal)
            Catch
                If temporaryFile IsNot Nothing Then
                    temporaryFile.OwnerCollection.Remove(temporaryFile)
                    If IO.File.Exists(temporaryFile.FullPath) Then
                        Try
                            IO.File.Delete(temporaryFile.FullPath)
                        Catch ex As Exception
                        End Try
                    End If
                    temporaryFile = Nothing
                End If
            End Try

            Return temporaryFile
        End Function

        ''' <summary>
        ''' ルート要素名とID、バージョンを取得する
        ''' </summary>
        Protected Function GetFileDataInfo(ByVal xmlDocument As XmlDocument, ByRef fileDataInfo As FileTypeInfo) As Boolean
            Dim result As Boolean = True
            ' Attributes(name) gives Nothing for an absent attribute, so reading its Value throws.
            ' The catch turns that, or a document with no root element, into an empty FileTypeInfo
            ' and a False result.
            Try
                fileDataInfo.RootName = xmlDocument.DocumentElement.Name
                fileDataInfo.DataID = xmlDocument.DocumentElement.Attributes(CommonData.FileTypes.IDName).Value
                fileDataInfo.DataVersion = xmlDocument.DocumentElement.Attributes(CommonData.FileTypes.VersionName).Value
            Catch
                fileDataInfo = New FileTypeInfo()
                result = False
            End Try
            Return result
        End Function

        ''' <summary>
        ''' 読み込めるファイルかどうか
        ''' </summary>
        Protected Function CanLoad(ByVal fileDataInfo As FileTypeInfo) As Boolean
            ' Only the root name and DataID are compared; DataVersion is not checked. Example:
            ' <UserMasterDocument DataID="ZALLALOR" DataVersion="0.90.0001"> passes.
            Dim result As Boolean = False
            If fileDataInfo.RootName = CommonData.FileTypes.RootName AndAlso _
                    fileDataInfo.DataID = CommonData.FileTypes.ID Then
                result = True
            End If
            Return result
        End Function

#End Region ' ユーザーマスターファイル を開く

#End Region ' 開く

#Region " 保存 "

#Region " ユーザーマスター "

        ''' <summary>
        ''' Returns True only when a file was written. With no path yet it defers to SaveAs. With a
        ''' read-only source file it shows a message and returns False, leaving the user to pick a
        ''' new name through SaveAs.
        ''' </summary>
        Public Function Save() As Boolean
            Dim result As Boolean = False
            If _filePath.Length = 0 Then
                result = SaveAs()
            Else
                If Not _fileReadOnly Then
                    result = SaveDocument(_filePath)
                Else
                    Dim msg As String
                    msg = "'" & _filePath & "' は読み取り専用ですので、保存できません。" & _
                        System.Environment.NewLine & "「名前を付けて保存」で新しいファイル名で保存してください。"
                    MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Suggests GetDefaultSaveFilePath in the dialog and writes only if the user confirms;
        ''' cancelling returns False without touching any file. The FileOk handler keeps the dialog
        ''' open while a read-only file is chosen, and DefaultExt adds the extension when the typed
        ''' name has none.
        ''' </summary>
        Public Function SaveAs() As Boolean
            Dim dlg As SaveFileDialog
            Dim result As Boolean = False
            Dim filePath As String

            filePath = GetDefaultSaveFilePath()

            dlg = New SaveFileDialog()
            'ファイルが読み取り専用ならメッセージを出して保存しない
            AddHandler dlg.FileOk, AddressOf SaveFileDialog_FileOk
            dlg.InitialDirectory = IO.Path.GetDirectoryName(filePath)
            dlg.FileName = IO.Path.GetFileName(filePath)
            dlg.DefaultExt = DefaultFileExtension
            dlg.Filter = "CAPS-NET住宅性能評価申請支援ツール ユーザーマスターファイル (*" & DefaultFileExtension & ")|*" & DefaultFileExtension
            If dlg.ShowDialog() = DialogResult.OK Then
                filePath = dlg.FileName
            Else
                filePath = ""
            End If
            dlg.Dispose()
            dlg = Nothing

            If filePath.Length <> 0 Then
                result = SaveDocument(filePath)
            End If
            Return result
        End Function

        ''' <summary>
        ''' Example: with no path, an empty CommonFilePath and CurrentFolderPath 'D:\work', the
        ''' result is 'D:\work\ZALLALOR Common File.velvodex'.
        ''' </summary>
        Public Function GetDefaultSaveFilePath() As String
            Dim result As String = ""
            If _filePath.Length = 0 Then
                Dim fileName As String
                fileName = IO.Path.Combine(Root.AppConfig.CommonFilePath, CommonFileName)
                If fileName.Length = 0 Then
                    fileName = _text
                End If
                ' Path.Combine returns its second argument unchanged when that argument is rooted,
                ' so an absolute CommonFilePath takes priority over CurrentFolderPath. Example:
                ' CommonFilePath 'E:\share' gives 'E:\share\ZALLALOR Common File.velvodex',
                ' whatever CurrentFolderPath is.
                result = IO.Path.Combine(Root.AppConfig.CurrentFolderPath, fileName & DefaultFileExtension)
            Else
                result = _filePath
            End If
            Return result
        End Function

        Public Function GetDefaultSaveExcelFilePath() As String
            Dim result As String = ""
            Dim fileName As String

            fileName = TextTools.GetValidateFileName("dummy")

            If fileName.Length = 0 Then
                fileName = _text
            End If
            result = IO.Path.Combine(Root.AppConfig.CurrentFolderPath, fileName & DefaultFileExtension)
            Return result
        End Function

        ''' <summary>
        ''' Runs when the user confirms the SaveAs dialog. Setting e.Cancel keeps the dialog open so
        ''' another name can be chosen, and SaveDocument is never reached for a read-only target.
        ''' </summary>
        Private Sub SaveFileDialog_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
            Dim filePath As String = DirectCast(sender, SaveFileDialog).FileName
            If Belsara.Utilitys.XmlTools.IsFileReadOnly(filePath) Then
                e.Cancel = True
                Dim msg As String = "'" & filePath & "' は読み取り専用ですので、保存できません。"
                MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Sub

#Region " ユーザーマスター 読み込み"

        ''' <summary>
        ''' Reads each direct child of the root. Datas children go to the collection whose element
        ''' name matches, ControlConfigs goes to the sheet config, and any other name is skipped.
        ''' Returns False when any section threw while loading.
        ''' </summary>
        Protected Function LoadDocument(ByVal version As String, ByVal xmlDocument As XmlDocument) As Boolean
            Dim failureNodes As New List(Of String)
            For Each xmlNode As XmlElement In xmlDocument.DocumentElement.ChildNodes
                Select Case xmlNode.Name
                    Case XmlNodeName.Datas
                        For Each childNode As XmlElement In xmlNode.ChildNodes
                            ' Each section loads inside its own Try, so a bad section is recorded
                            ' by name and the rest still load. Example: if 設計タイプ名 throws, the
                            ' other five sections load and the warning lists '設計タイプ名'.
                            Try
                                Select Case childNode.Name
                                    Case XmlNodeName.申請者
                                        _applicants.LoadXml(childNode)

                                    Case XmlNodeName.光視環境の室名
                                        _lightEnvironmentRooms.LoadXml(childNode)

                                    Case XmlNodeName.設計タイプ名
                                        _planTypeNames.LoadXml(childNode)

                                    Case XmlNodeName.住戸以外の室名
                                        _nonUnitRoomNames.LoadXml(childNode)

                                    Case XmlNodeName.地盤の液状化に関する事
                                        _aboutLiquefaction.LoadXml(childNode)

                                    Case XmlNodeName.評価者氏名
                                        _raterNames.LoadXml(childNode)

                                End Select
                            Catch
                                failureNodes.Add(childNode.Name)
                            End Try
                        Next

                    Case XmlNodeName.ControlConfigs
                        Try
                            _controlConfig.LoadXml(xmlNode)
                        Catch
                            failureNodes.Add(xmlNode.Name)
                        End Try
                End Select
            Next
            ' A file with no usable room names ends up with the twelve default names. This
            ' includes a missing section and one whose entries all had empty text, since those
            ' entries remove themselves while loading.
            If _lightEnvironmentRooms.Count = 0 Then
                _lightEnvironmentRooms.InitializeDefaultSettings()
            End If

            ' Loading goes through the collections, so the flag is reset once everything has been
            ' read.
            Saved = True

            ' All failures are shown in one warning after loading finishes, with one quoted
            ' element name per line.
            If failureNodes.Count <> 0 Then
                Dim message As String = "次のデータは読み込めませんでした。" & _
                    Environment.NewLine & Environment.NewLine
                For Each failureNode As String In failureNodes
                    message &= "'" & failureNode & "'" & Environment.NewLine
                Next
                MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            If failureNodes.Count <> 0 Then
                Return False
            End If
            Return True
        End Function

#End Region ' ユーザーマスター 読み込み


#Region " ユーザーマスター 保存"

        ''' <summary>
        ''' Every collection is written under Datas, and the ControlConfig under ControlConfigs. The XML
        ''' is saved to a temporary file, which is then copied over filePath.
        ''' </summary>
        Protected Function SaveDocument(ByVal filePath As String) As Boolean
            ' Holds the failure from writing or from creating the temporary file; it decides both
            ' the error message and the return value.
            Dim ex As Exception = Nothing
            Dim xmlDoc As XmlDocument = XmlTools.CreateXmlDocument()
            'ルート要素
            Dim xmlNodeRoot As XmlElement = xmlDoc.CreateElement(CommonData.FileTypes.RootName)
            xmlDoc.AppendChild(xmlNodeRoot)
            Dim idAttr As XmlAttribute = xmlDoc.CreateAttribute(CommonData.FileTypes.IDName)
            idAttr.Value = CommonData.FileTypes.ID
            xmlNodeRoot.Attributes.Append(idAttr)
            Dim versionAttr As XmlAttribute = xmlDoc.CreateAttribute(CommonData.FileTypes.VersionName)
            versionAttr.Value = CommonData.FileTypes.Version
            xmlNodeRoot.Attributes.Append(versionAttr)

            'Datas要素
            Dim xmlNodeDatas As XmlElement = xmlDoc.CreateElement(XmlNodeName.Datas)

            Dim xmlNode_申請者 As XmlElement = xmlDoc.CreateElement(XmlNodeName.申請者)
            _applicants.AppendXml(xmlNode_申請者)
            AppendElementIsChild(xmlNodeDatas, xmlNode_申請者)

            Dim xmlNode_光視環境の室名 As XmlElement = xmlDoc.CreateElement(XmlNodeName.光視環境の室名)
            _lightEnvironmentRooms.AppendXml(xmlNode_光視環境の室名)
            AppendElementIsChild(xmlNodeDatas, xmlNode_光視環境の室名)

            Dim xmlNode_設計タイプ名 As XmlElement = xmlDoc.CreateElement(XmlNodeName.設計タイプ名)
            _planTypeNames.AppendXml(xmlNode_設計タイプ名)
            AppendElementIsChild(xmlNodeDatas, xmlNode_設計タイプ名)

            Dim xmlNode_住戸以外の室名 As XmlElement = xmlDoc.CreateElement(XmlNodeName.住戸以外の室名)
            _nonUnitRoomNames.AppendXml(xmlNode_住戸以外の室名)
            AppendElementIsChild(xmlNodeDatas, xmlNode_住戸以外の室名)

            Dim xmlNode_地盤の液状化に関する事 As XmlElement = xmlDoc.CreateElement(XmlNodeName.地盤の液状化に関する事)
            _aboutLiquefaction.AppendXml(xmlNode_地盤の液状化に関する事)
            AppendElementIsChild(xmlNodeDatas, xmlNode_地盤の液状化に関する事)

            Dim xmlNode_評価者氏名 As XmlElement = xmlDoc.CreateElement(XmlNodeName.評価者氏名)
            _raterNames.AppendXml(xmlNode_評価者氏名)
            AppendElementIsChild(xmlNodeDatas, xmlNode_評価者氏名)

            'ルート要素にデータ要素を追加
            AppendElementIsChild(xmlNodeRoot, xmlNodeDatas)

            'ControlConfigs要素
            Dim xmlNodeControlConfigs As XmlElement = xmlDoc.CreateElement(XmlNodeName.ControlConfigs)
            _controlConfig.AppendXml(xmlNodeControlConfigs)
            AppendElementIsChild(xmlNodeRoot, xmlNodeControlConfigs)

            'テンポラリファイルに保存し、コピーする
            Dim temporaryFile As Belsara.BaseCollections.TemporaryFile = Root.TemporaryFiles.AddFile()
            If temporaryFile IsNot Nothing Then
                Try
                    xmlDoc.Save(temporaryFile.FullPath)
                    ' An existing target's attributes are read, cleared to Normal so the overwriting
                    ' copy is allowed, then restored. For example, a hidden target stays hidden. A new
                    ' file ends up Normal.
                    Dim attr As FileAttributes = FileAttributes.Normal
                    If IO.File.Exists(filePath) Then
                        attr = IO.File.GetAttributes(filePath)
                        System.IO.File.SetAttributes(filePath, FileAttributes.Normal)
                    End If
                    System.IO.File.Copy(temporaryFile.FullPath, filePath, True)
                    System.IO.File.SetAttributes(filePath, attr)
                Catch saveException As Exception
                    ex = saveException
                End Try
                ' On success the path is recorded first and Saved set afterwards, because the
                ' FilePath setter clears the saved flag when the path changes. _fileReadOnly is
                ' cleared because the file has just been written.
                If ex Is Nothing Then
                    Me.FilePath = filePath
                    _fileReadOnly = False
                    Saved = True
                End If

                'テンポラリファイルを削除
                If temporaryFile IsNot Nothing Then
                    ' The temporary file is unregistered and deleted whether or not the copy
                    ' succeeded; a failed delete is ignored.
                    temporaryFile.OwnerCollection.Remove(temporaryFile)
                    If IO.File.Exists(temporaryFile.FullPath) Then
                        Try
                            IO.File.Delete(temporaryFile.FullPath)
                        Catch ex1 As Exception
                        End Try
                    End If
                    temporaryFile = Nothing
                End If
            Else
                ' AddFile gave no temporary file, so nothing is written and the failure is
                ' reported the same way as a write error.
                ex = New Exception("テンポラリファイルの作成失敗")
            End If
            '必要があればエラー時にいろいろ対処を行う
            If ex IsNot Nothing Then
                ' The exception's message is shown under the target path, and the method then
                ' returns False.
                Dim msg As String = "'" & filePath & "' に保存できませんでした。" & _
                    System.Environment.NewLine & System.Environment.NewLine & ex.Message
                MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            If ex IsNot Nothing Then
                Return False
            End If
            Return True
        End Function



#End Region ' ユーザーマスター 保存

#End Region

#End Region ' 保存

#End Region

#Region " 閉じる "

        ''' <summary>
        ''' Saves before disposing; see the overload for when disposal is skipped.
        ''' </summary>
        Public Function Close() As Boolean
            Return Close(True)
        End Function

        ''' <summary>
        ''' Disposes only when saving succeeded or was not asked for. Saving goes through Save (Saved
        ''' always reads True), so a read-only file is refused and an unnamed document asks for a name.
        ''' </summary>
        Public Function Close(ByVal saveChanges As Boolean) As Boolean
            Dim OK As Boolean = True
            If saveChanges Then
                OK = Save()
            End If
            If OK Then
                Dispose(True)
            End If
            Return OK
        End Function

#End Region ' 閉じる

#Region " コントロールコンフィグ "

        'シート用コントロールコンフィグ。シートのデフォルト値等を保持している。
        Public ReadOnly Property ControlConfig() As Belsara.ElTabelle.ControlConfig
            Get
                Return _controlConfig
            End Get
        End Property

#End Region ' コントロールコンフィグ

#Region " コンバート "

        Protected Function ConvertDocument(ByVal version As String) As Boolean
            Dim success As Boolean = True

            Return success
        End Function

#End Region ' コンバート

#Region " ファイル種類 "

        ''' <summary>
        ''' Constants that SaveDocument writes to the root element and that GetFileDataInfo and
        ''' CanLoad read back. The private constructor stops the class from being instantiated.
        ''' </summary>
        Protected NotInheritable Class FileTypes
            'ルート要素名
            Public Shared ReadOnly RootName As String = "UserMasterDocument"
            'ID
            Public Shared ReadOnly IDName As String = "DataID"
            Public Shared ReadOnly ID As String = "ZALLALOR"
            'バージョン
            Public Shared ReadOnly VersionName As String = "DataVersion"
            Public Shared ReadOnly Version As String = "0.90.0001"
            Private Sub New()
            End Sub
        End Class

#End Region ' ファイル種類

#Region " エラー種類 "

        ''' <summary>
        ''' Records why Open failed. It stays inside Open, whose caller only gets True or False.
        ''' </summary>
        Protected Enum OpenErrorType
            Success
            NonFileError
            TemporaryCopyError
            LoadError
            FileTypeError
            ConvertError
            FileEmptyError
        End Enum

#End Region ' エラー種類

#Region " ファイル情報 "

        ''' <summary>
        ''' Filled by GetFileDataInfo. It is passed ByRef so that a failed read can replace it with
        ''' an empty instance.
        ''' </summary>
        Protected Structure FileTypeInfo
            Public RootName As String       'ルート要素名
            Public DataID As String         'データID
            Public DataVersion As String    'データバージョン
        End Structure
#End Region ' ファイル情報

#Region " XmlNodeName "

        ''' <summary>
        ''' Element names shared by LoadDocument and SaveDocument, so changing a name here changes
        ''' both how that section is read and how it is written.
        ''' </summary>
        Public NotInheritable Class XmlNodeName
            Public Shared ReadOnly Datas As String = "Datas"
            Public Shared ReadOnly ControlConfigs As String = "ControlConfigs"
            Public Shared ReadOnly Values As String = "Values"
            Public Shared ReadOnly 申請者 As String = "申請者"
            Public Shared ReadOnly 光視環境の室名 As String = "光視環境の室名"
            Public Shared ReadOnly 設計タイプ名 As String = "設計タイプ名"
            Public Shared ReadOnly 住戸以外の室名 As String = "住戸以外の室名"
            Public Shared ReadOnly 地盤の液状化に関する事 As String = "地盤の液状化に関する事"
            Public Shared ReadOnly 評価者氏名 As String = "評価者氏名"
            Private Sub New()
            End Sub
        End Class

#End Region ' XmlNodeName
    End Class
End Namespace
