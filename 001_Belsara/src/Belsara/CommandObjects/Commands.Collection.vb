Namespace Belsara.CommandObjects
    ''' <summary>
    ''' Holds one instance of every menu and toolbar command for a document root. Each command gets
    ''' this collection as its owner. The ReadOnly fields are assigned only in the constructor, so
    ''' the set is fixed once the object is built.
    ''' </summary>
    Public Class Commands

#Region "ファイルコマンド"
        ''' <summary>
        ''' File commands. Each of these fields holds Nothing until its own line in the constructor
        ''' runs, because the declaration only sets that default and the constructor assigns the
        ''' fields one at a time.
        ''' </summary>
        Public ReadOnly NewCom As NewCommand = Nothing
        Public ReadOnly BrowsNew As BrowsNewCommand = Nothing
        Public ReadOnly Open As OpenCommand = Nothing
        Public ReadOnly Close As CloseCommand = Nothing
        Public ReadOnly Save As SaveCommand = Nothing
        Public ReadOnly SaveAs As SaveAsCommand = Nothing
        ''' <summary>
        ''' Print is the file command. It is a separate instance from ConfirmResult_Print, which is
        ''' a WorkPageCommand built with the 結果確認_印刷 key.
        ''' </summary>
        Public ReadOnly Print As PrintCommand = Nothing
        Public ReadOnly ExitCom As ExitCommand = Nothing

#End Region

#Region "編集コマンド"
        ''' <summary>
        ''' These edit commands are built without an EditManager, so each one acts on the
        ''' EditManager of the work page that is active when it runs.
        ''' </summary>
        Public ReadOnly Cut As CutCommand = Nothing
        Public ReadOnly Copy As CopyCommand = Nothing
        Public ReadOnly Paste As PasteCommand = Nothing
        Public ReadOnly InsertRowPaste As InsertRowPasteCommand = Nothing
        Public ReadOnly InsertRow As InsertRowCommand = Nothing
        Public ReadOnly Clear As ClearCommand = Nothing
        Public ReadOnly Delete As DeleteCommand = Nothing
        Public ReadOnly EditCell As EditCellCommand = Nothing
        Public ReadOnly SelectAll As SelectAllCommand = Nothing


#End Region

#Region "ナビゲータコマンド"
        ''' <summary>
        ''' Every navigator command is a WorkPageCommand. The page it opens comes from the
        ''' WorkPageKeys value given in the constructor, not from the field name.
        ''' </summary>
        Public ReadOnly Application_Division As WorkPageCommand = Nothing
        ''' <summary>
        ''' Application_Division and the four fields after it are built with the five 申請書_ keys, one
        ''' key each, and all five are registered in the lookup map.
        ''' </summary>
        Public ReadOnly Application_Summary As WorkPageCommand = Nothing
        Public ReadOnly Application_Building As WorkPageCommand = Nothing
        Public ReadOnly Application_Construction As WorkPageCommand = Nothing
        Public ReadOnly Application_Liquefaction As WorkPageCommand = Nothing

        ''' <summary>
        ''' UnitDiagram is the only navigator command built with the 住戸構成図 key.
        ''' </summary>
        Public ReadOnly UnitDiagram As WorkPageCommand = Nothing

        ''' <summary>
        ''' The five Building_ fields use 住棟_ keys. Building_Fire uses 住棟_火災_耐火等級, which is a
        ''' different key from the 住戸_火災_耐火等級 used by Unit_FireRank, so both can sit in the lookup
        ''' map without Add throwing.
        ''' </summary>
        Public ReadOnly Building_Struct As WorkPageCommand = Nothing
        Public ReadOnly Building_Fire As WorkPageCommand = Nothing
        Public ReadOnly Building_Deteriotation As WorkPageCommand = Nothing
        Public ReadOnly Building_Maintenance As WorkPageCommand = Nothing
        Public ReadOnly Building_Renewal As WorkPageCommand = Nothing

        ''' <summary>
        ''' The twenty Unit_ fields each use a different 住戸_ key. Unit_FireAlarm and
        ''' Unit_FireAlarmOther differ only by their 自住戸 and 他住戸 keys.
        ''' </summary>
        Public ReadOnly Unit_FireAlarm As WorkPageCommand = Nothing
        Public ReadOnly Unit_FireAlarmOther As WorkPageCommand = Nothing
        Public ReadOnly Unit_FireSafetySmoke As WorkPageCommand = Nothing
        Public ReadOnly Unit_FireSafetyShape As WorkPageCommand = Nothing
        Public ReadOnly Unit_FireEscape As WorkPageCommand = Nothing
        Public ReadOnly Unit_FireRank As WorkPageCommand = Nothing
        Public ReadOnly Unit_Maintenance As WorkPageCommand = Nothing
        Public ReadOnly Unit_Renewal As WorkPageCommand = Nothing
        Public ReadOnly Unit_ThermalEnergySavingRank As WorkPageCommand = Nothing
        Public ReadOnly Unit_ThermalPrimaryEnergyRank As WorkPageCommand = Nothing
        Public ReadOnly Unit_AirFormaldehyde As WorkPageCommand = Nothing
        Public ReadOnly Unit_AirVentilation As WorkPageCommand = Nothing
        Public ReadOnly Unit_LightEnvironment As WorkPageCommand = Nothing
        Public ReadOnly Unit_OldPersonExclusive As WorkPageCommand = Nothing
        Public ReadOnly Unit_OldPersonCommon As WorkPageCommand = Nothing
        Public ReadOnly Unit_Security As WorkPageCommand = Nothing
        Public ReadOnly Unit_SoundHeavyFloor As WorkPageCommand = Nothing
        Public ReadOnly Unit_SoundLightFloor As WorkPageCommand = Nothing
        Public ReadOnly Unit_SoundWallAndWall As WorkPageCommand = Nothing
        Public ReadOnly Unit_SoundWallAndOpening As WorkPageCommand = Nothing

        ''' <summary>
        ''' The eight LongTerm_ fields use 長期_ keys, and all eight are registered in the lookup map.
        ''' </summary>
        Public ReadOnly LongTerm_Deterioration As WorkPageCommand = Nothing
        Public ReadOnly LongTerm_Earthquake As WorkPageCommand = Nothing
        Public ReadOnly LongTerm_Variability As WorkPageCommand = Nothing
        Public ReadOnly LongTerm_Maintenance As WorkPageCommand = Nothing
        Public ReadOnly LongTerm_OldPerson As WorkPageCommand = Nothing
        Public ReadOnly LongTerm_Eco As WorkPageCommand = Nothing
        Public ReadOnly LongTerm_Application As WorkPageCommand = Nothing
        Public ReadOnly LongTerm_ForGovernment As WorkPageCommand = Nothing


        ''' <summary>
        ''' Of the four ConfirmResult_ fields, only the first three are registered in the lookup
        ''' map. ConfirmResult_ExcelOutput can be reached only through its field.
        ''' </summary>
        Public ReadOnly ConfirmResult_SelfEvaluation_Building As WorkPageCommand = Nothing
        Public ReadOnly ConfirmResult_SelfEvaluation_Unit As WorkPageCommand = Nothing
        Public ReadOnly ConfirmResult_Print As WorkPageCommand = Nothing
        Public ReadOnly ConfirmResult_ExcelOutput As WorkPageCommand = Nothing

#End Region

#Region "オプションコマンド"
        ''' <summary>
        ''' Option and help commands. None of them is in the lookup map, so
        ''' GetCommandFromWorkPageKey never returns them.
        ''' </summary>
        Public ReadOnly OptionCom As OptionCommand = Nothing

        Public ReadOnly Help As HelpCommand = Nothing
        Public ReadOnly UpdateHistory As UpdateHistoryCommand = Nothing
        ''' <summary>
        ''' HomePage is declared after UpdateHistory but is built before it in the constructor. Only
        ''' the constructor order matters to a command that reads its sibling fields.
        ''' </summary>
        Public ReadOnly HomePage As HomePageCommand = Nothing
        Public ReadOnly About As AboutCommand = Nothing


#End Region



        '■ワークページの入力シートコマンド用
        Protected _workPageCommandCollection As Dictionary(Of ZALLALOR.WorkPageKeys, Command) = Nothing
        ''' <summary>
        ''' The document root that all commands reach through the Root property.
        ''' </summary>
        Protected _root As ZALLALOR.Root = Nothing

        ''' <summary>
        ''' Builds every command and the key-to-command map. _root is stored first, so Root already
        ''' returns it while the commands are being created.
        ''' </summary>
        Public Sub New(ByVal root As ZALLALOR.Root)
            _root = root
            ' Each command gets Me as its owner while this constructor is still running. A command
            ' constructor that reads a sibling field through its owner sees Nothing for every
            ' field assigned further down, so a command that depends on another must be built
            ' after it.
            Me.NewCom = New NewCommand(Me, My.Resources.NewDocument)
            Me.BrowsNew = New BrowsNewCommand(Me, My.Resources.BrowsNew)
            Me.Open = New OpenCommand(Me, My.Resources.Open)
            ' Close, SaveAs and ExitCom get Nothing in place of a resource. Which file commands
            ' get one is decided only by these arguments.
            Me.Close = New CloseCommand(Me, Nothing)
            Me.Save = New SaveCommand(Me, My.Resources.Save)
            Me.SaveAs = New SaveAsCommand(Me, Nothing)
            Me.Print = New PrintCommand(Me, My.Resources.Print)
            Me.ExitCom = New ExitCommand(Me, Nothing)

            ' Edit commands are built the same way. InsertRowPaste, EditCell and SelectAll are the
            ' edit commands given Nothing as their resource.
            Me.Cut = New CutCommand(Me, My.Resources.Cut)
            Me.Copy = New CopyCommand(Me, My.Resources.Copy)
            Me.Paste = New PasteCommand(Me, My.Resources.Paste)
            Me.InsertRowPaste = New InsertRowPasteCommand(Me, Nothing)
            Me.InsertRow = New InsertRowCommand(Me, My.Resources.InsertRow)
            Me.Clear = New ClearCommand(Me, My.Resources.Clear)
            Me.Delete = New DeleteCommand(Me, My.Resources.Delete)
            Me.EditCell = New EditCellCommand(Me, Nothing)
            Me.SelectAll = New SelectAllCommand(Me, Nothing)

            ' All navigator commands share the 届出書 image. Only the WorkPageKeys value tells them
            ' apart, so a wrong key here opens the wrong page without any error.
            Me.Application_Division = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.申請書_変更概要)
            Me.Application_Summary = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.申請書_申請者等の概要)
            Me.Application_Building = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.申請書_建築物に関する事項)
            Me.Application_Construction = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.申請書_申請する工事の概要)
            Me.Application_Liquefaction = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.申請書_地盤の液状化に関する情報提供_申出書)

            Me.UnitDiagram = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸構成図)

            Me.Building_Struct = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住棟_構造)
            Me.Building_Fire = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住棟_火災_耐火等級)
            Me.Building_Deteriotation = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住棟_劣化の軽減)
            Me.Building_Maintenance = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住棟_維持管理)
            Me.Building_Renewal = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住棟_更新対策)

            ' The key passed here and the key used for the same field in the map below must be the
            ' same. If they differ, a lookup by key returns a command that opens another page.
            Me.Unit_FireAlarm = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_火災_感知警報_自住戸)
            Me.Unit_FireAlarmOther = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_火災_感知警報_他住戸)
            Me.Unit_FireSafetySmoke = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_火災_排煙形式)
            Me.Unit_FireSafetyShape = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_火災_平面形状)
            Me.Unit_FireEscape = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_火災_脱出対策)
            Me.Unit_FireRank = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_火災_耐火等級)
            Me.Unit_Maintenance = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_維持管理)
            Me.Unit_Renewal = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_更新対策)
            Me.Unit_ThermalEnergySavingRank = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_温熱環境_断熱性能)
            Me.Unit_ThermalPrimaryEnergyRank = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_温熱環境_一次エネ)
            Me.Unit_AirFormaldehyde = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_空気_ホルムアルデヒド)
            Me.Unit_AirVentilation = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_空気_換気)
            Me.Unit_LightEnvironment = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_光視環境)
            Me.Unit_OldPersonExclusive = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_高齢者_専用)
            Me.Unit_OldPersonCommon = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_高齢者_共用)
            Me.Unit_Security = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_防犯)
            Me.Unit_SoundHeavyFloor = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_音_重量床)
            Me.Unit_SoundLightFloor = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_音_軽量床)
            Me.Unit_SoundWallAndWall = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_音_界壁)
            Me.Unit_SoundWallAndOpening = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.住戸_音_外壁開口部)

            Me.LongTerm_Deterioration = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.長期_構造躯体等劣化)
            Me.LongTerm_Earthquake = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.長期_耐震性)
            Me.LongTerm_Variability = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.長期_可変性)
            Me.LongTerm_Maintenance = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.長期_維持管理)
            Me.LongTerm_OldPerson = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.長期_高齢者)
            Me.LongTerm_Eco = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.長期_省エネ)
            Me.LongTerm_Application = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.長期_認定申請書)
            Me.LongTerm_ForGovernment = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.長期_設計内容説明書行政用)

            Me.ConfirmResult_SelfEvaluation_Building = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.結果確認_自己評価一覧_住棟)
            Me.ConfirmResult_SelfEvaluation_Unit = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.結果確認_自己評価一覧_住戸)
            Me.ConfirmResult_Print = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.結果確認_印刷)
            Me.ConfirmResult_ExcelOutput = New WorkPageCommand(Me, My.Resources.届出書, ZALLALOR.WorkPageKeys.結果確認_印刷)

            ' OptionCom, UpdateHistory and About get Nothing as their resource. Help and HomePage
            ' each get one.
            Me.OptionCom = New OptionCommand(Me, Nothing)
            Me.Help = New HelpCommand(Me, My.Resources.Help)
            Me.HomePage = New HomePageCommand(Me, My.Resources.HTMLPage)
            Me.UpdateHistory = New UpdateHistoryCommand(Me, Nothing)
            ' About is the last command built. Only code that runs after the constructor is
            ' guaranteed to see every field assigned.
            Me.About = New AboutCommand(Me, Nothing)

            ' Each navigator command that must be found by key is added here, under the same key
            ' it was built with. Dictionary.Add throws ArgumentException on a duplicate key, so
            ' each WorkPageKeys value may appear only once. A key that is never added makes
            ' GetCommandFromWorkPageKey return Nothing.
            Me._workPageCommandCollection = New Dictionary(Of ZALLALOR.WorkPageKeys, Command)
            ' Lookup depends only on the key, not on the order of Add calls. For example, after
            ' Add(住棟_構造, Building_Struct), GetCommandFromWorkPageKey(住棟_構造) returns
            ' Building_Struct.
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.申請書_変更概要, Me.Application_Division)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.申請書_申請者等の概要, Me.Application_Summary)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.申請書_建築物に関する事項, Me.Application_Building)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.申請書_申請する工事の概要, Me.Application_Construction)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.申請書_地盤の液状化に関する情報提供_申出書, Me.Application_Liquefaction)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸構成図, Me.UnitDiagram)

            ' After the building entries the map holds 11 keys: five 申請書_ keys, 住戸構成図 and five 住棟_
            ' keys.
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住棟_構造, Me.Building_Struct)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住棟_火災_耐火等級, Me.Building_Fire)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住棟_劣化の軽減, Me.Building_Deteriotation)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住棟_維持管理, Me.Building_Maintenance)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住棟_更新対策, Me.Building_Renewal)

            ' The twenty unit entries that follow bring the map to 31 keys.
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_火災_感知警報_自住戸, Me.Unit_FireAlarm)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_火災_感知警報_他住戸, Me.Unit_FireAlarmOther)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_火災_排煙形式, Me.Unit_FireSafetySmoke)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_火災_平面形状, Me.Unit_FireSafetyShape)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_火災_脱出対策, Me.Unit_FireEscape)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_火災_耐火等級, Me.Unit_FireRank)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_維持管理, Me.Unit_Maintenance)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_更新対策, Me.Unit_Renewal)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_温熱環境_断熱性能, Me.Unit_ThermalEnergySavingRank)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_温熱環境_一次エネ, Me.Unit_ThermalPrimaryEnergyRank)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_空気_ホルムアルデヒド, Me.Unit_AirFormaldehyde)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_空気_換気, Me.Unit_AirVentilation)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_光視環境, Me.Unit_LightEnvironment)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_高齢者_専用, Me.Unit_OldPersonExclusive)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_高齢者_共用, Me.Unit_OldPersonCommon)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_防犯, Me.Unit_Security)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_音_重量床, Me.Unit_SoundHeavyFloor)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_音_軽量床, Me.Unit_SoundLightFloor)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_音_界壁, Me.Unit_SoundWallAndWall)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.住戸_音_外壁開口部, Me.Unit_SoundWallAndOpening)

            ' The eight long-term entries bring the map to 39 keys.
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.長期_構造躯体等劣化, Me.LongTerm_Deterioration)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.長期_耐震性, Me.LongTerm_Earthquake)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.長期_可変性, Me.LongTerm_Variability)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.長期_維持管理, Me.LongTerm_Maintenance)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.長期_高齢者, Me.LongTerm_OldPerson)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.長期_省エネ, Me.LongTerm_Eco)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.長期_認定申請書, Me.LongTerm_Application)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.長期_設計内容説明書行政用, Me.LongTerm_ForGovernment)

            ' The three result entries bring the total to 42 keys. That is one fewer than the 43
            ' navigator fields, because ConfirmResult_ExcelOutput has no entry.
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.結果確認_自己評価一覧_住棟, Me.ConfirmResult_SelfEvaluation_Building)
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.結果確認_自己評価一覧_住戸, Me.ConfirmResult_SelfEvaluation_Unit)
            ' With this entry, GetCommandFromWorkPageKey(結果確認_印刷) returns ConfirmResult_Print.
            Me._workPageCommandCollection.Add(ZALLALOR.WorkPageKeys.結果確認_印刷, Me.ConfirmResult_Print)

        End Sub

        ''' <summary>
        ''' WorkPageKeysに一致するコマンドを返します。
        ''' </summary>
        ''' <param name="workPageKey"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCommandFromWorkPageKey(ByVal workPageKey As ZALLALOR.WorkPageKeys) As Command
            ' Lookup covers only the 42 keys added in the constructor. File, edit and option
            ' commands have no key and cannot be found here.
            Dim com As Command = Nothing
            ' TryGetValue is used so a key with no entry gives Nothing instead of a
            ' KeyNotFoundException.
            If Me._workPageCommandCollection.TryGetValue(workPageKey, com) = True Then
                ' Values are stored as the base type Command, so a caller that needs
                ' WorkPageCommand members must cast the result.
                Return com
            Else
                ' Any WorkPageKeys value that was never added ends here. Callers must check for
                ' Nothing before running the returned command.
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Returns the root given to the constructor. This class never reassigns it.
        ''' </summary>
        Public ReadOnly Property Root() As ZALLALOR.Root
            Get
                Return Me._root
            End Get
        End Property

    End Class

End Namespace
