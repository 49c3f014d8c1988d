' Keeps the program's user settings in one configuration file and exposes them as typed
' properties. The constructor opens the file in the folder it is given. It loads the environment
' colours and the per-group display and print colours into memory, upgrades group colours stored
' under older configuration versions, and then stamps the current version. Scalar options, file
' history, custom colours and form placement go straight to the ConfigFile on every property
' access. The two colour sets stay in memory until Dispose() writes them back, saves and closes
' the file. Default group colours come from two parallel tables, indexed by group number modulo
' 100.
Imports System.IO
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports Belsara.Utilitys

Namespace ZALLALOR
''' <summary>
''' Call Dispose() for changes to reach disk, because the finalizer path passes False and skips
''' writing colours and saving. After disposal _configFile is Nothing, so any property or method
''' that reads or writes a setting throws a NullReferenceException.
''' </summary>
Public Class AppConfig
    Implements IDisposable

    ''' <summary>
    ''' Joined to the folder passed to the constructor, so a folder X gives the path
    ''' X\Program.config.
    ''' </summary>
    Public Shared ReadOnly ConfigFileName As String = "Program.config"
    ''' <summary>
    ''' These are the thresholds for the one-time colour upgrades in the constructor.
    ''' _currentConfigVersion is written as ConfigVersion at the end of the constructor, so once the
    ''' file has been saved with it, neither upgrade block runs again for that file.
    ''' </summary>
    Protected ReadOnly _configVersion_1_00_0001 As String = "1.00.0001"
    Protected ReadOnly _configVersion_1_00_0002 As String = "1.00.0002"
    Protected ReadOnly _configVersion_1_00_0003 As String = "1.00.0003"
    Protected ReadOnly _currentConfigVersion As String = _configVersion_1_00_0003
    Protected _configVersion As String = ""
    Protected _disposed As Boolean = False
    ''' <summary>
    ''' Owned by this instance. It is created in the constructor, saved and disposed in
    ''' Dispose(True), and set to Nothing on both disposal paths.
    ''' </summary>
    Protected _configFile As ConfigFile = Nothing
    Protected _environmentColors As EnvironmentColors = Nothing
    Protected _groupColors As Dictionary(Of Integer, Color) = Nothing
    ''' <summary>
    ''' Keyed by group number from 1 to ZALLALORConstants.MaximumGroupCount and filled once by
    ''' GetGroupColors. Callers edit entries through GroupColorInformations, and SetGroupColors
    ''' persists those edits during Dispose.
    ''' </summary>
    Protected _groupColorInformations As Dictionary(Of Integer, GroupColorInformation) = Nothing
    Protected _renewalDecreaseValue As Decimal = 2D
    ''' <summary>
    ''' Used as the fallback widths, and as the preset TryParse result, when the splitter entries
    ''' are absent from the file.
    ''' </summary>
    Protected _menuSplitterPaneWidth As Integer = 216
    Protected _diagramSplitterPaneWidth As Integer = 410
    Protected _excelAutoZoom As Boolean = True
    Protected _excelZoomRevisionValue As Integer = 0

    ''' <summary>
    ''' Order matters. The colour loads must finish before the upgrade blocks, because those blocks
    ''' rewrite entries already in the dictionary. ConfigVersion is stamped last, so a file already
    ''' at the current version skips both blocks next time.
    ''' </summary>
    Public Sub New(ByVal localApplicationDataFolderPath As String)
        Dim tempConfigFilePath As String = Path.Combine(localApplicationDataFolderPath, AppConfig.ConfigFileName)

        ' 環境設定ファイル接続
        _configFile = New ConfigFile(tempConfigFilePath, False)

        _environmentColors = New EnvironmentColors()
        _groupColors = New Dictionary(Of Integer, Color)
        _groupColorInformations = New Dictionary(Of Integer, GroupColorInformation)

        ' GetGroupColors fills the dictionary with Add, so it can run only once per instance; a
        ' second call would throw on the first duplicate key.
        GetEnvironmentColors()
        GetGroupColors()

        '■ デフォルト描画色を設定する。
        '   Version1.00.0001以下
        If ConfigVersion = "" Or ConfigVersion < _configVersion_1_00_0001 Then
            Dim keyValue As KeyValuePair(Of Integer, GroupColorInformation)
            Dim printForeColorARGBString As String

            ' Keeps each print colour's red, green and blue bytes and forces its alpha to 40. For
            ' example, a print colour with R=CF, G=CF, B=00 becomes the text 40CFCF00.
            For Each keyValue In _groupColorInformations

                '-- 印刷用前景色を設定する。
                printForeColorARGBString = "40" + keyValue.Value.PrintForeColor.R.ToString("X2") + keyValue.Value.PrintForeColor.G.ToString("X2") + keyValue.Value.PrintForeColor.B.ToString("X2")
                ' AllowHexSpecifier reads the eight hex digits as one 32-bit value, for example
                ' 0x40CFCF00. FromArgb splits that value into alpha, red, green and blue bytes.
                keyValue.Value.PrintForeColor = Color.FromArgb(Integer.Parse(printForeColorARGBString, System.Globalization.NumberStyles.AllowHexSpecifier))
            Next
        End If

        '■ 暫定処理：グループ（壁）と選択系の描画色を設定する。
        '   Version1.00.0003以下
        If ConfigVersion < _configVersion_1_00_0003 Then
            ' Versions are compared as strings, so this block runs for an empty version or any
            ' lower one. The ordering holds only while every version keeps the fixed "d.dd.dddd"
            ' width. Keys 10, 110, ... 610 must exist, so ZALLALORConstants.MaximumGroupCount has to
            ' reach at least 610. The colours equal what GetDefaultGroupColorInformation now gives
            ' for colour number 10 ("CFCF" becomes FFCFCF00 and 40CFCF00), so these groups get the
            ' current defaults and any colour the user set for them is replaced.
            Dim setColor As String

            '壁描画色
            For i As Integer = 10 To 610 Step 100
                '-- 描画色を設定する。
                setColor = "FFCFCF00"
                _groupColorInformations(i).DisplayColor = Color.FromArgb(Integer.Parse(setColor, System.Globalization.NumberStyles.AllowHexSpecifier))
                '-- 印刷用前景色を設定する。
                setColor = "40CFCF00"
                _groupColorInformations(i).PrintForeColor = Color.FromArgb(Integer.Parse(setColor, System.Globalization.NumberStyles.AllowHexSpecifier))

            Next

            '選択系描画色
            For i As Integer = 26 To 626 Step 100
                '-- 描画色を設定する。
                setColor = "FFBF00BF"
                ' The same holds for the selection groups 26, 126, ... 626. Colour number 26 is
                ' BF00BF in both default tables, which becomes FFBF00BF for display and 40BF00BF
                ' for print. Any user colour for these groups is replaced, and keys up to 626 must
                ' exist in the dictionary.
                _groupColorInformations(i).DisplayColor = Color.FromArgb(Integer.Parse(setColor, System.Globalization.NumberStyles.AllowHexSpecifier))
                '-- 印刷用前景色を設定する。
                setColor = "40BF00BF"
                _groupColorInformations(i).PrintForeColor = Color.FromArgb(Integer.Parse(setColor, System.Globalization.NumberStyles.AllowHexSpecifier))
            Next
        End If

        ' Stamped after both upgrade blocks, so later starts with this file skip them once it has
        ' been saved by Dispose(True).
        ConfigVersion = _currentConfigVersion
    End Sub

    ''' <summary>
    ''' Runs only when Dispose() was not called. Passing False skips writing colours and calling
    ''' Save, so colour changes made in memory are lost on this path.
    ''' </summary>
    Protected Overloads Overrides Sub Finalize()
        Me.Dispose(False)
        MyBase.Finalize()
    End Sub

    ''' <summary>
    ''' Writes the colours, saves and closes the file, then suppresses finalization because nothing
    ''' is left for the finalizer to do.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The _disposed flag makes repeated calls harmless. Colours are written before Save so the
    ''' saved file contains them, and the ConfigFile is disposed only after Save. _configFile is
    ''' cleared whether or not disposing is True.
    ''' </summary>
    Protected Overloads Overridable Sub Dispose(ByVal disposing As Boolean)
        If _disposed = False Then
            If disposing = True AndAlso _configFile IsNot Nothing Then
                Me.SetEnvironmentColors()
                Me.SetGroupColors()

                _configFile.Save()
                _configFile.Dispose()
            End If

            _configFile = Nothing
            _environmentColors = Nothing

            _disposed = True
        End If
    End Sub

    ''' <summary>
    ''' Exposes the underlying ConfigFile for settings that have no property here. It returns
    ''' Nothing after disposal.
    ''' </summary>
    Public ReadOnly Property File() As ConfigFile
        Get
            Return _configFile
        End Get
    End Property

    Public ReadOnly Property EnvironmentColors() As EnvironmentColors
        Get
            Return _environmentColors
        End Get
    End Property

    ''' <summary>
    ''' Returns the live dictionary, not a copy, so changes made through it are exactly what
    ''' SetGroupColors writes during Dispose.
    ''' </summary>
    Public ReadOnly Property GroupColorInformations() As Dictionary(Of Integer, GroupColorInformation)
        Get
            Return _groupColorInformations
        End Get
    End Property

    ''' <summary>
    ''' Deletes the whole history section, so every numbered entry is removed at once rather than
    ''' one by one.
    ''' </summary>
    Public Sub ClearFileAccessHistrys()
        _configFile.DeleteKey(FileAccessHistryNames.Key)
    End Sub

    ''' <summary>
    ''' Entries are named Item followed by the number, so number 3 reads Item3. A missing entry
    ''' gives an empty string, and the number is not range-checked.
    ''' </summary>
    Public Function GetFileAccessHistry(ByVal number As Integer) As String
        Return _configFile.GetValue(FileAccessHistryNames.Key, FileAccessHistryNames.BaseValue + number.ToString(), "")
    End Function

    ''' <summary>
    ''' Overwrites only the entry for that number; other numbers keep their stored paths, so callers
    ''' that reorder the history must rewrite each slot.
    ''' </summary>
    Public Sub SetFileAccessHistry(ByVal number As Integer, ByVal filePath As String)
        _configFile.SetValue(FileAccessHistryNames.Key, FileAccessHistryNames.BaseValue + number.ToString(), filePath)
    End Sub

    Public Property CurrentFolderPath() As String
        Get
            ' Falls back to the user's Personal folder when no path has been stored; the fallback
            ' is not written to the file by reading it.
            Return _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.CurrentFolderPathValue, System.Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        End Get
        Set(value As String)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.CurrentFolderPathValue, value)
        End Set
    End Property

    Public Property CommonFilePath() As String
        Get
            Dim tmp As String
            Dim special As System.Environment.SpecialFolder

            ' The default folder is the product short name under local application data, or under
            ' roaming application data when IsWindowsXP reports an NT 5.x system. A stored path is
            ' returned instead when present.
            special = Environment.SpecialFolder.LocalApplicationData
            If IsWindowsXP() Then
                special = Environment.SpecialFolder.ApplicationData
            End If
            tmp = Environment.GetFolderPath(special)
            tmp = Path.Combine(tmp, Root.Constants.ProductShortName)

            Return _configFile.GetValue(GeneralOptionNames.Key, _
                                        GeneralOptionNames.CommonFilePathValue, _
                                        tmp)
        End Get
        Set(value As String)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.CommonFilePathValue, value)
        End Set
    End Property

    '2013/10/10 ADD STR
    Public Property EvaluationOrganizationName() As String
        Get
            Return _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.EvaluationOrganizationName, "")
        End Get
        Set(value As String)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.EvaluationOrganizationName, value)
        End Set
    End Property
    Public Property EvaluationOrganizationNumber() As String
        Get
            ' Kept as text, so leading zeros survive. An absent entry reads as 000.
            Return _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.EvaluationOrganizationNumber, "000")
        End Get
        Set(value As String)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.EvaluationOrganizationNumber, value)
        End Set
    End Property
    '2013/10/10 ADD END

    Public Property ConfigVersion() As String
        Get
            ' An empty string means no version was ever stored. The constructor treats that as
            ' older than every version and runs both upgrade blocks.
            Return _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.ConfigVersion, "")
        End Get
        Set(value As String)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.ConfigVersion, value)
        End Set
    End Property

    Public Property DefaultRenewalDecreaseValue() As String
        Get
            ' Returned as text. With no stored value it is DefaultDatas.RenewalDecreaseValue, that
            ' is 50, and callers must parse it themselves.
            Return _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.RenewalDecreaseValue, DefaultDatas.RenewalDecreaseValue)
        End Get
        Set(value As String)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.RenewalDecreaseValue, value)
        End Set
    End Property

    Public Property DefaultLightEnvironmentDecreaseValue() As String
        Get
            ' Same scheme as DefaultRenewalDecreaseValue, with
            ' DefaultDatas.LightEnvironmentDecreaseValue, that is 3, as the fallback text.
            Return _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.LightEnvironmentDecreaseValue, DefaultDatas.LightEnvironmentDecreaseValue)
        End Get
        Set(value As String)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.LightEnvironmentDecreaseValue, value)
        End Set
    End Property

    Public Property ExcelAutoZoom() As Boolean
        Get
            ' Stored as the text True or False. Boolean.Parse ignores letter case but throws
            ' FormatException on any other text, including an empty stored value.
            Dim val As String = _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.ExcelAutoZoom, True.ToString())
            Return Boolean.Parse(val)
        End Get
        Set(value As Boolean)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.ExcelAutoZoom, value.ToString())
        End Set
    End Property

    Public Property ExcelZoomRivisionValue() As Integer
        Get
            Dim val As String = _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.ExcelZoomRevisionValue, "0")
            ' An absent entry reads as 0. Integer.Parse throws FormatException on stored text that
            ' is not a whole number, and OverflowException beyond the Integer range.
            Return Integer.Parse(val)
        End Get
        Set(value As Integer)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.ExcelZoomRevisionValue, value.ToString())
        End Set
    End Property


    Public Property MenuSplitterPaneWidth() As Integer
        Get
            Dim ret As Integer = _menuSplitterPaneWidth

            ' The field value 216 is both the preset result and the fallback text, so an absent
            ' entry yields 216. If stored text is not an integer, TryParse sets ret to 0 and
            ' returns False, which is ignored here.
            Integer.TryParse(_configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.MenuSplitterPaneWidth, _menuSplitterPaneWidth.ToString()), ret)

            Return ret
        End Get
        Set(value As Integer)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.MenuSplitterPaneWidth, value.ToString())
        End Set
    End Property

    Public Property ExcelExportOpenFolder() As Boolean
        Get
            ' Uses the Boolean overload of GetValue and SetValue; an absent entry reads as True.
            Return _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.ExcelExportOpenFolder, True)
        End Get
        Set(value As Boolean)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.ExcelExportOpenFolder, value)
        End Set
    End Property

    Public Property DiagramSplitterPaneWidth() As Integer
        Get
            Dim ret As Integer = _diagramSplitterPaneWidth

            ' Same scheme as MenuSplitterPaneWidth, with 410 as both the preset and the fallback.
            Integer.TryParse(_configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.DiagramSplitterPaneWidth, _diagramSplitterPaneWidth.ToString()), ret)

            Return ret
        End Get
        Set(value As Integer)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.DiagramSplitterPaneWidth, value.ToString())
        End Set
    End Property

    Public Property ControlConfigSave() As Boolean
        Get
            ' An absent entry reads as True.
            Return _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.ControlConfigSaveValue, True)
        End Get
        Set(value As Boolean)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.ControlConfigSaveValue, value)
        End Set
    End Property


    Public Property FloatGroupDiagramForm() As Boolean
        Get
            ' An absent entry reads as False, unlike the other Boolean options in this class,
            ' which all default to True.
            Return _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.FloatGroupDiagramForm, False)
        End Get
        Set(value As Boolean)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.FloatGroupDiagramForm, value)
        End Set
    End Property

    Public Property StartingUpdateChecked() As Boolean
        Get
            ' An absent entry reads as True.
            Return _configFile.GetValue(GeneralOptionNames.Key, GeneralOptionNames.StartingUpdateChecked, True)
        End Get
        Set(value As Boolean)
            _configFile.SetValue(GeneralOptionNames.Key, GeneralOptionNames.StartingUpdateChecked, value)
        End Set
    End Property

    ''' <summary>
    ''' Reset comes first so the fallbacks passed to GetValue are the EnvironmentColors defaults,
    ''' not leftovers. Each colour is stored as ToArgb() in hex; an opaque colour gives eight digits
    ''' starting with FF. Parsing with AllowHexSpecifier returns the same 32-bit value, including
    ''' negative ones, so colours round-trip.
    ''' </summary>
    Protected Sub GetEnvironmentColors()
        Dim colorValue As String = Nothing

        _environmentColors.Reset()
        colorValue = _configFile.GetValue(EnvironmentColorNames.Key, _
                                          EnvironmentColorNames.NonEditCellBackColorValue, _
                                          _environmentColors.NonEditCellBack.ToArgb().ToString("X"))
        _environmentColors.NonEditCellBack = Color.FromArgb(Integer.Parse(colorValue, System.Globalization.NumberStyles.AllowHexSpecifier))

        colorValue = _configFile.GetValue(EnvironmentColorNames.Key, _
                                          EnvironmentColorNames.HeaderLabelForeColorValue, _
                                          _environmentColors.HeaderLabelFore.ToArgb().ToString("X"))
        _environmentColors.HeaderLabelFore = Color.FromArgb(Integer.Parse(colorValue, System.Globalization.NumberStyles.AllowHexSpecifier))

        colorValue = _configFile.GetValue(EnvironmentColorNames.Key, _
                                          EnvironmentColorNames.HeaderLabelBackColorValue, _
                                          _environmentColors.HeaderLabelBack.ToArgb().ToString("X"))
        _environmentColors.HeaderLabelBack = Color.FromArgb(Integer.Parse(colorValue, System.Globalization.NumberStyles.AllowHexSpecifier))

        ' Replaces whatever was read for NonEditCellBack, so that stored entry never affects the
        ' loaded colour. SetEnvironmentColors then writes LightCyan back to the file.
        _environmentColors.NonEditCellBack = Color.LightCyan
        _environmentColors.Saved = True
    End Sub

    ''' <summary>
    ''' Called from Dispose(True) before Save. It uses the same hex ToArgb format that
    ''' GetEnvironmentColors parses, so the values read back unchanged.
    ''' </summary>
    Protected Sub SetEnvironmentColors()
        _configFile.SetValue(EnvironmentColorNames.Key, _
                             EnvironmentColorNames.NonEditCellBackColorValue, _
                             _environmentColors.NonEditCellBack.ToArgb().ToString("X"))
        _configFile.SetValue(EnvironmentColorNames.Key, _
                             EnvironmentColorNames.HeaderLabelForeColorValue, _
                             _environmentColors.HeaderLabelFore.ToArgb().ToString("X"))
        _configFile.SetValue(EnvironmentColorNames.Key, _
                             EnvironmentColorNames.HeaderLabelBackColorValue, _
                             _environmentColors.HeaderLabelBack.ToArgb().ToString("X"))
    End Sub

    ''' <summary>
    ''' The table is selected by groupNumber + 1, so colour number 0 is case 1 and numbers outside 0
    ''' to 100 fall to FFFFFF. Each entry is reordered into opaque ARGB by the steps below. For
    ''' example, colour number 1 gives FF, padded to 0000FF and reordered to FFFF0000. The
    ''' out-of-range entry gives FFFFFFFF.
    ''' </summary>
    Protected Function GetDefaultGroupColor(ByVal groupNumber As Integer) As Color
        Dim retStr As String
        Select Case groupNumber + 1
            Case 1
                retStr = "0"
            Case 2
                retStr = "FF"
            Case 3
                retStr = "FFFF"
            Case 4
                retStr = "FF00"
            Case 5
                retStr = "FFFF00"
            Case 6
                retStr = "FF0000"
            Case 7
                retStr = "FF00FF"
            Case 8
                retStr = "FF7F00"
            Case 9
                retStr = "7FFF"
            Case 10
                retStr = "7F7FFF"
            Case 11
                retStr = "CFCF"
            Case 12
                retStr = "FF7F"
            Case 13
                retStr = "7F7F00"
            Case 14
                retStr = "7F00"
            Case 15
                retStr = "FFFF7F"
            Case 16
                retStr = "7F0000"
            Case 17
                retStr = "FF7FFF"
            Case 18
                retStr = "7F7F"
            Case 19
                retStr = "7F"
            Case 20
                retStr = "A5"
            Case 21
                retStr = "7FFF00"
            Case 22
                retStr = "7FFFFF"
            Case 23
                retStr = "FF007F"
            Case 24
                retStr = "FF7F7F"
            Case 25
                retStr = "7F00FF"
            Case 26
                retStr = "7FBFFF"
            Case 27
                retStr = "BF00BF"
            Case 28
                retStr = "FFBF"
            Case 29
                retStr = "FF7F9F"
            Case 30
                retStr = "BF7FFF"
            Case 31
                retStr = "A50000"
            Case 32
                retStr = "A500"
            Case 33
                retStr = "4C"
            Case 34
                retStr = "BFFF7F"
            Case 35
                retStr = "3FFF"
            Case 36
                retStr = "A5A5"
            Case 37
                retStr = "4C0000"
            Case 38
                retStr = "FF7FDF"
            Case 39
                retStr = "52A57C"
            Case 40
                retStr = "3FFF00"
            Case 41
                retStr = "91A552"
            Case 42
                retStr = "A5007C"
            Case 43
                retStr = "BFFF"
            Case 44
                retStr = "BFFF00"
            Case 45
                retStr = "7CA5"
            Case 46
                retStr = "FFBF00"
            Case 47
                retStr = "FF3F00"
            Case 48
                retStr = "7FFFDF"
            Case 49
                retStr = "A529"
            Case 50
                retStr = "FF00BF"
            Case 51
                retStr = "BF00FF"
            Case 52
                retStr = "FF3F"
            Case 53
                retStr = "FFDF7F"
            Case 54
                retStr = "3F00FF"
            Case 55
                retStr = "FF7FBF"
            Case 56
                retStr = "7F9FFF"
            Case 57
                retStr = "52A5"
            Case 58
                retStr = "7FDFFF"
            Case 59
                retStr = "7FFFBF"
            Case 60
                retStr = "FF003F"
            Case 61
                retStr = "7CA552"
            Case 62
                retStr = "7FFF9F"
            Case 63
                retStr = "52A5A5"
            Case 64
                retStr = "A52900"
            Case 65
                retStr = "DF7FFF"
            Case 66
                retStr = "52A500"
            Case 67
                retStr = "9FFF7F"
            Case 68
                retStr = "2900A5"
            Case 69
                retStr = "A5A500"
            Case 70
                retStr = "DFFF7F"
            Case 71
                retStr = "A500A5"
            Case 72
                retStr = "52A591"
            Case 73
                retStr = "7F5F3F"
            Case 74
                retStr = "FF9F7F"
            Case 75
                retStr = "A57C00"
            Case 76
                retStr = "5252A5"
            Case 77
                retStr = "9F7FFF"
            Case 78
                retStr = "67A552"
            Case 79
                retStr = "29A5"
            Case 80
                retStr = "A57C"
            Case 81
                retStr = "5267A5"
            Case 82
                retStr = "A55200"
            Case 83
                retStr = "A552"
            Case 84
                retStr = "FFBF7F"
            Case 85
                retStr = "A57C52"
            Case 86
                retStr = "29A500"
            Case 87
                retStr = "3F7F"
            Case 88
                retStr = "7C00A5"
            Case 89
                retStr = "7CA500"
            Case 90
                retStr = "A50029"
            Case 91
                retStr = "5291A5"
            Case 92
                retStr = "A5A552"
            Case 93
                retStr = "52A552"
            Case 94
                retStr = "9152A5"
            Case 95
                retStr = "A50052"
            Case 96
                retStr = "5200A5"
            Case 97
                retStr = "5F7F"
            Case 98
                retStr = "1F7F00"
            Case 99
                retStr = "527CA5"
            Case 100
                retStr = "52A567"
            Case 101
                retStr = "A59152"
            Case Else
                retStr = "FFFFFF"
        End Select

        '-- A色R色G色B色のステータス文字に変換される。
        retStr = ("000000" + retStr).Substring(6 - (6 - retStr.Length), 6)
        '-- A色R色G色B色に変換する。
        retStr = "FF" + retStr.Substring(4, 2) + retStr.Substring(2, 2) + retStr.Substring(0, 2)

        ' The padding keeps the last six characters of six zeros plus the entry, because
        ' Substring(6 - (6 - n), 6) starts at n, the entry length. Entries must therefore have at
        ' most six hex digits. The reorder then puts the last pair first, so 00CFCF becomes FF,
        ' CF, CF, 00.
        Return Color.FromArgb(Integer.Parse(retStr, System.Globalization.NumberStyles.AllowHexSpecifier))
    End Function

    ''' <summary>
    ''' Groups share defaults through groupNumber Mod 100, so groups 10, 110 and 210 get identical
    ''' colours and multiples of 100 use colour number 0. For colour numbers 1 to 99 the print table
    ''' repeats the display hex values. For colour number 0 the print colour is 52A567 while the
    ''' display colour is 0. The part after the comma is the fill pattern, which cycles 2 to 7 from
    ''' case 2 on; case 1 is 4.
    ''' </summary>
    Private Function GetDefaultGroupColorInformation(ByVal groupNumber As Integer) As GroupColorInformation
        Dim ret As New GroupColorInformation()
        Dim retStr As String
        Dim retParts As String()
        Dim colorNumber As Integer = groupNumber Mod 100

        ret.DisplayColor = GetDefaultGroupColor(colorNumber)

        Select Case colorNumber + 1
            Case 1
                retStr = "52A567,4"
            Case 2
                retStr = "FF,2"
            Case 3
                retStr = "FFFF,3"
            Case 4
                retStr = "FF00,4"
            Case 5
                retStr = "FFFF00,5"
            Case 6
                retStr = "FF0000,6"
            Case 7
                retStr = "FF00FF,7"
            Case 8
                retStr = "FF7F00,2"
            Case 9
                retStr = "7FFF,3"
            Case 10
                retStr = "7F7FFF,4"
            Case 11
                retStr = "CFCF,5"
            Case 12
                retStr = "FF7F,6"
            Case 13
                retStr = "7F7F00,7"
            Case 14
                retStr = "7F00,2"
            Case 15
                retStr = "FFFF7F,3"
            Case 16
                retStr = "7F0000,4"
            Case 17
                retStr = "FF7FFF,5"
            Case 18
                retStr = "7F7F,6"
            Case 19
                retStr = "7F,7"
            Case 20
                retStr = "A5,2"
            Case 21
                retStr = "7FFF00,3"
            Case 22
                retStr = "7FFFFF,4"
            Case 23
                retStr = "FF007F,5"
            Case 24
                retStr = "FF7F7F,6"
            Case 25
                retStr = "7F00FF,7"
            Case 26
                retStr = "7FBFFF,2"
            Case 27
                retStr = "BF00BF,3"
            Case 28
                retStr = "FFBF,4"
            Case 29
                retStr = "FF7F9F,5"
            Case 30
                retStr = "BF7FFF,6"
            Case 31
                retStr = "A50000,7"
            Case 32
                retStr = "A500,2"
            Case 33
                retStr = "4C,3"
            Case 34
                retStr = "BFFF7F,4"
            Case 35
                retStr = "3FFF,5"
            Case 36
                retStr = "A5A5,6"
            Case 37
                retStr = "4C0000,7"
            Case 38
                retStr = "FF7FDF,2"
            Case 39
                retStr = "52A57C,3"
            Case 40
                retStr = "3FFF00,4"
            Case 41
                retStr = "91A552,5"
            Case 42
                retStr = "A5007C,6"
            Case 43
                retStr = "BFFF,7"
            Case 44
                retStr = "BFFF00,2"
            Case 45
                retStr = "7CA5,3"
            Case 46
                retStr = "FFBF00,4"
            Case 47
                retStr = "FF3F00,5"
            Case 48
                retStr = "7FFFDF,6"
            Case 49
                retStr = "A529,7"
            Case 50
                retStr = "FF00BF,2"
            Case 51
                retStr = "BF00FF,3"
            Case 52
                retStr = "FF3F,4"
            Case 53
                retStr = "FFDF7F,5"
            Case 54
                retStr = "3F00FF,6"
            Case 55
                retStr = "FF7FBF,7"
            Case 56
                retStr = "7F9FFF,2"
            Case 57
                retStr = "52A5,3"
            Case 58
                retStr = "7FDFFF,4"
            Case 59
                retStr = "7FFFBF,5"
            Case 60
                retStr = "FF003F,6"
            Case 61
                retStr = "7CA552,7"
            Case 62
                retStr = "7FFF9F,2"
            Case 63
                retStr = "52A5A5,3"
            Case 64
                retStr = "A52900,4"
            Case 65
                retStr = "DF7FFF,5"
            Case 66
                retStr = "52A500,6"
            Case 67
                retStr = "9FFF7F,7"
            Case 68
                retStr = "2900A5,2"
            Case 69
                retStr = "A5A500,3"
            Case 70
                retStr = "DFFF7F,4"
            Case 71
                retStr = "A500A5,5"
            Case 72
                retStr = "52A591,6"
            Case 73
                retStr = "7F5F3F,7"
            Case 74
                retStr = "FF9F7F,2"
            Case 75
                retStr = "A57C00,3"
            Case 76
                retStr = "5252A5,4"
            Case 77
                retStr = "9F7FFF,5"
            Case 78
                retStr = "67A552,6"
            Case 79
                retStr = "29A5,7"
            Case 80
                retStr = "A57C,2"
            Case 81
                retStr = "5267A5,3"
            Case 82
                retStr = "A55200,4"
            Case 83
                retStr = "A552,5"
            Case 84
                retStr = "FFBF7F,6"
            Case 85
                retStr = "A57C52,7"
            Case 86
                retStr = "29A500,2"
            Case 87
                retStr = "3F7F,3"
            Case 88
                retStr = "7C00A5,4"
            Case 89
                retStr = "7CA500,5"
            Case 90
                retStr = "A50029,6"
            Case 91
                retStr = "5291A5,7"
            Case 92
                retStr = "A5A552,2"
            Case 93
                retStr = "52A552,3"
            Case 94
                retStr = "9152A5,4"
            Case 95
                retStr = "A50052,5"
            Case 96
                retStr = "5200A5,6"
            Case 97
                retStr = "5F7F,7"
            Case 98
                retStr = "1F7F00,2"
            Case 99
                retStr = "527CA5,3"
            Case 100
                retStr = "52A567,4"
            Case 101
                retStr = "A59152,5"
            Case Else
                retStr = "FFFFFF,0"
        End Select

        ' Every table entry has exactly one comma, so part 0 is the hex colour and part 1 is the
        ' fill pattern.
        retParts = retStr.Split(",")

        '-- A色R色G色B色のステータス文字に変換される。
        retStr = ("000000" + retParts(0)).Substring(6 - (6 - retParts(0).Length), 6)
        '-- A色R色G色B色に変換する。
        retStr = "40" + retStr.Substring(4, 2) + retStr.Substring(2, 2) + retStr.Substring(0, 2)

        ' Uses the same padding and pair reversal as GetDefaultGroupColor, but with alpha 40
        ' instead of FF. For example, group 10 gives CFCF, then 00CFCF, then 40CFCF00.
        ret.PrintForeColor = Color.FromArgb(Integer.Parse(retStr, System.Globalization.NumberStyles.AllowHexSpecifier))
        ' Every default print background is transparent; only the stored text can carry a
        ' different one.
        ret.PrintBackColor = Color.Transparent
        ret.PrintFillPattern = retParts(1)

        Return ret
    End Function

    ''' <summary>
    ''' Each entry falls back to the text of its default GroupColorInformation. Missing entries are
    ''' therefore rebuilt from the tables and written out by SetGroupColors on Dispose.
    ''' </summary>
    Protected Sub GetGroupColors()
        For i As Integer = 1 To ZALLALORConstants.MaximumGroupCount
            Dim defaultInfo As GroupColorInformation = GetDefaultGroupColorInformation(i)
            Dim getGroupColorInformation As String = _configFile.GetValue( _
                                                      GroupColorInformationNames.Key, _
                                                      GroupColorInformationNames.GroupColorBaseName + i.ToString(), _
                                                      defaultInfo.ToString())

            ' The stored text is turned back into an object by the GroupColorInformation
            ' constructor. Its format must match what ToString writes in SetGroupColors.
            _groupColorInformations.Add(i, New GroupColorInformation(getGroupColorInformation))
        Next
    End Sub

    ''' <summary>
    ''' Writes every dictionary entry under GroupColorInformation followed by its key, which are the
    ''' same names GetGroupColors reads.
    ''' </summary>
    Protected Sub SetGroupColors()
        Dim keyValue As KeyValuePair(Of Integer, GroupColorInformation)

        For Each keyValue In _groupColorInformations
            _configFile.SetValue(GroupColorInformationNames.Key, _
                                 GroupColorInformationNames.GroupColorBaseName + keyValue.Key.ToString(), _
                                 keyValue.Value.ToString())
        Next
    End Sub

    Public Property CustomColors() As Integer()
        Get
            Dim index As Integer = 1
            Dim retColors As New List(Of Integer)

            ' Reads Item1, Item2, and so on, and stops at the first missing or empty entry, so a
            ' gap in the numbering hides every later item.
            While True
                Dim tempValue As String = _configFile.GetValue(CustomColorNames.Key, CustomColorNames.Item + index.ToString(), "")

                If tempValue.Length = 0 Then
                    Exit While
                End If

                retColors.Add(ConvertValue.ToInt(tempValue))

                index += 1
            End While

            Return retColors.ToArray()
        End Get
        Set(ByVal value As Integer())
            Dim index As Integer = 1

            ' The section is deleted first so a shorter array leaves no stale higher-numbered
            ' items behind. An empty array leaves the section empty, and the getter then returns
            ' an empty array.
            _configFile.DeleteKey(CustomColorNames.Key)
            For Each keyValue As Integer In value
                _configFile.SetValue(CustomColorNames.Key, _
                                     CustomColorNames.Item + index.ToString(), _
                                     keyValue.ToString())
                index += 1
            Next
        End Set
    End Property

    ''' <summary>
    ''' Entries are stored per form under the form's Name, so two forms with the same Name share one
    ''' location. The form's current location is the fallback for each coordinate.
    ''' </summary>
    Public Function GetFormLocation(ByVal form As Form) As System.Drawing.Point
        Return New System.Drawing.Point( _
                  _configFile.GetAttr( _
                      form.Name, FormBoundNames.Key, FormBoundNames.XValue, form.Location.X), _
                  _configFile.GetAttr( _
                      form.Name, FormBoundNames.Key, FormBoundNames.YValue, form.Location.Y))
    End Function

    ''' <summary>
    ''' Same per-form storage as GetFormLocation; the form's current width and height are the
    ''' fallbacks.
    ''' </summary>
    Public Function GetFormSize(ByVal form As Form) As Size
        Return New Size( _
                  _configFile.GetAttr( _
                      form.Name, FormBoundNames.Key, FormBoundNames.WidthValue, form.Size.Width), _
                  _configFile.GetAttr( _
                      form.Name, FormBoundNames.Key, FormBoundNames.HeightValue, form.Size.Height))
    End Function

    ''' <summary>
    ''' Returns the stored window state, or the caller's default when the form has none stored.
    ''' </summary>
    Public Function GetFormWindowState(ByVal form As Form, ByVal defaultFormWindowState As FormWindowState) As FormWindowState
        Return _configFile.GetAttr(form.Name, _
                                   FormBoundNames.Key, _
                                   FormBoundNames.WindowStateValue, _
                                   defaultFormWindowState)
    End Function

    ''' <summary>
    ''' Stores the restored-state rectangle, not the current one, so a maximised or minimised form
    ''' saves the bounds it returns to. Width and height come from the rectangle edges: left 100 and
    ''' right 900 give a width of 800.
    ''' </summary>
    Public Sub SetFormBounds(ByVal form As Form)
        Dim winPlacement As WINDOWPLACEMENT = New WINDOWPLACEMENT()

        ' GetWindowPlacement requires length to hold the structure size before the call.
        winPlacement.length = System.Runtime.InteropServices.Marshal.SizeOf(winPlacement)
        Try
            GetWindowPlacement(form.Handle, winPlacement)
        Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
            ' user32 の無い環境（Mono）では、フォームの通常時の位置とサイズを使う
            Dim bounds As Rectangle = If(form.WindowState = FormWindowState.Normal, form.Bounds, form.RestoreBounds)
            winPlacement.rcNormalPosition = New RECT With {.left = bounds.Left, .top = bounds.Top, .right = bounds.Right, .bottom = bounds.Bottom}
        End Try

        _configFile.SetAttr(form.Name, FormBoundNames.Key, FormBoundNames.XValue, winPlacement.rcNormalPosition.left)
        _configFile.SetAttr(form.Name, FormBoundNames.Key, FormBoundNames.YValue, winPlacement.rcNormalPosition.top)
        _configFile.SetAttr(form.Name, FormBoundNames.Key, FormBoundNames.WidthValue, winPlacement.rcNormalPosition.right - winPlacement.rcNormalPosition.left)
        _configFile.SetAttr(form.Name, FormBoundNames.Key, FormBoundNames.HeightValue, winPlacement.rcNormalPosition.bottom - winPlacement.rcNormalPosition.top)

        ' Saved separately from the rectangle, so a form reopened maximised still has normal
        ' bounds stored for when it is restored.
        _configFile.SetAttr(form.Name, FormBoundNames.Key, FormBoundNames.WindowStateValue, form.WindowState)
    End Sub

    ''' <summary>
    ''' Moves the form but never resizes it. Right and bottom overflow are fixed first by aligning
    ''' the far edge with the working area. Left and top are then clamped, so a form larger than the
    ''' area keeps its left or top edge visible. For example, with an area from 0 to 1920 and a form
    ''' at left 1500 with width 600, setLeft becomes 1320. A form 2000 wide gets -80, clamped to 0.
    ''' </summary>
    Public Sub SetFormPosInScreen(ByVal form As Form)
        ' Screen.GetWorkingArea returns the usable area of the display holding the largest part of
        ' the form, excluding taskbars and docked bars.
        Dim workingArea As Rectangle = Screen.GetWorkingArea(form)

        If form.Left < workingArea.Left OrElse form.Right > workingArea.Right OrElse _
           form.Top < workingArea.Top OrElse form.Bottom > workingArea.Bottom Then
            Dim setLeft As Integer = form.Left
            Dim setTop As Integer = form.Top

            If form.Right > workingArea.Right Then
                setLeft = workingArea.Right - (form.Right - form.Left)
            End If

            If setLeft < workingArea.Left Then
                setLeft = workingArea.Left
            End If

            If form.Bottom > workingArea.Bottom Then
                setTop = workingArea.Bottom - (form.Bottom - form.Top)
            End If

            If setTop < workingArea.Top Then
                setTop = workingArea.Top
            End If

            form.Left = setLeft
            form.Top = setTop
        End If
    End Sub

    ''' <summary>
    ''' Fallback texts returned by the two decrease-value properties when nothing is stored.
    ''' </summary>
    Public NotInheritable Class DefaultDatas
        Public Shared ReadOnly RenewalDecreaseValue As String = "50"
        Public Shared ReadOnly LightEnvironmentDecreaseValue As String = "3"

        Private Sub New()
        End Sub
    End Class

    Protected NotInheritable Class DefaultValueSettingsNames
        Public Shared ReadOnly Key As String = "DefaultValueSettings"

        Public Shared ReadOnly BaseValue As String = "Item"

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Section name and entry prefix for the document history used by the FileAccessHistry methods.
    ''' </summary>
    Protected NotInheritable Class FileAccessHistryNames
        Public Shared ReadOnly Key As String = "DocumentFileAccessHistrys"

        Public Shared ReadOnly BaseValue As String = "Item"

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Entry names inside the GeneralOption section; each property above pairs one of them with its
    ''' own default.
    ''' </summary>
    Protected NotInheritable Class GeneralOptionNames
        Public Shared ReadOnly ConfigVersion As String = "ConfigVersion"
        Public Shared ReadOnly Key As String = "GeneralOption"

        Public Shared ReadOnly CurrentFolderPathValue As String = "CurrentFolderPath"
        Public Shared ReadOnly OutputExcelFileNameAddTextValue As String = "OutputExcelFileNameAddText"
        Public Shared ReadOnly ControlConfigSaveValue As String = "ControlConfigSave"
        Public Shared ReadOnly PointTableBuildingTreatmentOutlineSimple As String = "PointTableBuildingTreatmentOutlineSimple"
        Public Shared ReadOnly PointTableBuildingTotalPageSimple As String = "PointTableBuildingTotalPageSimple"
        Public Shared ReadOnly PointTableLightingTotalPageSimple As String = "PointTableLightingTotalPageSimple"
        Public Shared ReadOnly StartingUpdateChecked As String = "StartingUpdateChecked"
        Public Shared ReadOnly Document3StandardValuePrint As String = "Document3StandardValuePrint"
        Public Shared ReadOnly FloatGroupDiagramForm As String = "FloatGroupDiagramForm"


        Public Shared ReadOnly RenewalDecreaseValue As String = "RenewalDecreaseValue"
        Public Shared ReadOnly LightEnvironmentDecreaseValue As String = "LightEnvironmentDecreaseValue"
        Public Shared ReadOnly MenuSplitterPaneWidth As String = "MenuSplitterPaneWidth"
        Public Shared ReadOnly DiagramSplitterPaneWidth As String = "DiagramSplitterPaneWidth"
        Public Shared ReadOnly ExcelExportOpenFolder As String = "ExcelExportOpenFolder"
        Public Shared ReadOnly ExcelAutoZoom As String = "ExcelAutoZoom"
        Public Shared ReadOnly ExcelZoomRevisionValue As String = "ExcelZoomRevisionValue"

        '2013/10/10 ADD STR
        Public Shared ReadOnly EvaluationOrganizationName As String = "EvaluationOrganizationName"
        Public Shared ReadOnly CommonFilePathValue As String = "CommonFilePath"
        Public Shared ReadOnly EvaluationOrganizationNumber As String = "EvaluationOrganizationNumber"
        '2013/10/10 ADD EDN

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Entry names for the three environment colours; GetEnvironmentColors and SetEnvironmentColors
    ''' both use them, so a rename would orphan stored values.
    ''' </summary>
    Protected NotInheritable Class EnvironmentColorNames
        Public Shared ReadOnly Key As String = "EnvironmentColors"
        Public Shared ReadOnly NonEditCellBackColorValue As String = "NonEditCellBackColor"
        Public Shared ReadOnly HeaderLabelForeColorValue As String = "HeaderLabelForeColor"
        Public Shared ReadOnly HeaderLabelBackColorValue As String = "HeaderLabelBackColor"

        Private Sub New()
        End Sub
    End Class

    Protected NotInheritable Class GroupColorNames
        Public Shared ReadOnly Key As String = "GroupColors"

        Public Shared ReadOnly GroupColorBaseName As String = "Group"

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Section name and entry prefix for the group colour entries, numbered by group, for example
    ''' GroupColorInformation10.
    ''' </summary>
    Protected NotInheritable Class GroupColorInformationNames
        Public Shared ReadOnly Key As String = "GroupColorInformations"

        Public Shared ReadOnly GroupColorBaseName As String = "GroupColorInformation"

        Private Sub New()
        End Sub
    End Class

    Protected Class CustomColorNames
        Public Shared ReadOnly Key As String = "CustomColors"
        Public Shared ReadOnly Item As String = "Item"
    End Class

    Protected NotInheritable Class WallSymbolFormatNames
        Public Shared ReadOnly Key As String = "WallSymbolFormats"

        Public Shared ReadOnly OuterWallValue As String = "OuterWall"
        Public Shared ReadOnly RoofValue As String = "Roof"
        Public Shared ReadOnly WindowpaneValue As String = "Windowpane"
        Public Shared ReadOnly SunshadeValue As String = "Sunshade"

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Per-form attribute names. GetAttr and SetAttr combine them with the form's Name.
    ''' </summary>
    Protected NotInheritable Class FormBoundNames
        Public Shared ReadOnly Key As String = "FormBounds"
        Public Shared ReadOnly XValue As String = "X"
        Public Shared ReadOnly YValue As String = "Y"
        Public Shared ReadOnly WidthValue As String = "Width"
        Public Shared ReadOnly HeightValue As String = "Height"
        Public Shared ReadOnly WindowStateValue As String = "WindowState"

        Private Sub New()
        End Sub
    End Class

    Protected Structure POINT
        Public x As Integer
        Public y As Integer
    End Structure

    ''' <summary>
    ''' Mirrors the Win32 RECT layout, whose right and bottom are exclusive edges, which is why
    ''' width is computed as right minus left.
    ''' </summary>
    Protected Structure RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    ''' <summary>
    ''' Mirrors the Win32 WINDOWPLACEMENT layout. Field order and types must stay as they are,
    ''' because GetWindowPlacement fills the structure by position under the default sequential
    ''' layout.
    ''' </summary>
    Protected Structure WINDOWPLACEMENT
        Public length As UInt32
        Public flags As UInt32
        Public showCmd As UInt32
        Public ptMinPosition As POINT
        Public ptMaxPosition As POINT
        Public rcNormalPosition As RECT
    End Structure

    ''' <summary>Windows XP（NT 5.x）で動いているかどうか</summary>
    Protected Shared Function IsWindowsXP() As Boolean
        ' Major version 5 also matches the other NT 5.x releases, such as Windows 2000 and Server
        ' 2003.
        Return Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version.Major = 5
    End Function

    ''' <summary>
    ''' The runtime binds this to user32 on the first call. That is why SetFormBounds catches
    ''' DllNotFoundException and EntryPointNotFoundException around it.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Protected Shared Function GetWindowPlacement(ByVal hWnd As IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Boolean
    End Function

    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Protected Shared Function SetWindowPlacement(ByVal hWnd As IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Boolean
    End Function
End Class
End Namespace
