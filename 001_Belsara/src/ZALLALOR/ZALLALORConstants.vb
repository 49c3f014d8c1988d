' Gathers module-wide shared state and helpers: direction and thermal-area enums with their
' display names, a shared fitting list, layout margins and colors, and report and ZIP constants.
' One group of functions measures, cuts and wraps strings by their Shift_JIS byte length:
' GetMultilineText chains ByteCutString, LenB and MidB to split text into byte-limited lines.
' Other helpers map fill pattern keys to GDI+ hatch styles, flatten TreeView nodes, judge color
' brightness, strip characters from XML element names, and read or write a single
' password-protected ZIP entry through C1Zip. Module members are shared, so the public Color
' fields and FittingList are single process-wide values.
Imports Belsara.Utilitys.VBCompatibleFunctions

Namespace ZALLALOR
Public Module ZALLALORConstants

    'このアプリケーションで使用する定数を記述すること

    Public Enum DirectionTypeKeys
        ''' <summary>
        ''' None (-1) is what GetDirectionKey returns for an unrecognized name. F has no name in
        ''' GetDirectionName and maps to an empty string.
        ''' </summary>
        None = -1
        N = 1   '北
        E = 2   '東
        S = 3   '南
        W = 4   '西
        H = 5   '真上
        F = 6   '合計
    End Enum

    Public Enum ThermalAreaTypeKeys
        ''' <summary>
        ''' GetAreaName has no case for None or 新基準地域8, so both yield an empty string.
        ''' </summary>
        None = -1
        Ⅰ = 1
        Ⅱ = 2
        Ⅲ = 3
        Ⅳa = 4
        Ⅳb = 5
        Ⅴ = 6
        Ⅵ = 7
        新基準地域8 = 8
    End Enum

    '部材の証紙情報
    Public Structure FittingStruct
        ''' <summary>
        ''' All three fields are strings, including the width and height.
        ''' </summary>
        Public name As String
        Public width As String
        Public height As String
    End Structure

    '部材の証紙情報のリスト
    '共通設備機DBへの依存を減らすためstatic変数として管理する
    Private fittings As New List(Of FittingStruct)
    ''' <summary>
    ''' The getter hands out the live shared list, so changes a caller makes to it are seen by every
    ''' other caller; the setter replaces the list as a whole.
    ''' </summary>
    Public Property FittingList As List(Of FittingStruct)
        Get
            Return fittings
        End Get
        Set(value As List(Of FittingStruct))
            fittings = value
        End Set
    End Property

    Public ReadOnly MinimumMarginValue As Integer = 10    'コントロール間の上下左右マージンの最小値
    Public ReadOnly MaximumMarginValue As Integer = 25    'コントロール間の上下左右マージンの最大値
    Public ReadOnly ControlMargin As Integer = 5    '標準的なコントロール間の上下左右マージン
    Public ReadOnly BasicButtonWidth As Integer = 75  'ボタンの標準的な幅
    Public ReadOnly BasicButtonHeight As Integer = 23  'ボタンの標準的な高さ
    Public ReadOnly ImageButtonWidth As Integer = 90 '画像入りボタンの標準的な幅
    Public ReadOnly ImageButtonHeight As Integer = 25 '画像入りボタンの標準的な高さ
    Public ReadOnly FormMarginLeft As Integer = 10  '左下に表示するためのマージン
    Public ReadOnly GridRowHeight As Integer = 23 'データグリッドの行の高さ
    Public ReadOnly MaximumGroupCount As Integer = 700 '設計内容の最大個数
    Public ReadOnly RankGroupComboBoxMaximumSpan As Integer = 72 '住戸とルームニュメラルコンボボックスのうちで長い方を探すときの幅
    Public ReadOnly RankGroupComboBoxItemSpace As Integer = 3 '住戸とルームニュメラルコンボボックスのうちで長い方を広げるときのマージン

    '履歴データの背景色(エリ分)
    Public RevisionHistoryBackColor_FENLANIX As Color = Color.LightGreen

    '履歴データの背景色(申請会社分)
    Public RevisionHistoryBackColor_Applicant As Color = Color.LightYellow
    ''' <summary>
    ''' These Color values are public mutable fields rather than constants, so any code can reassign
    ''' them for the whole process.
    ''' </summary>
    Public LockedCellColor As Color = Color.LightCyan  '編集不能セルの色
    Public StandardCellColor As Color = SystemColors.Control  '標準セルの色
    Public ForeColorModify As Color = Color.Red  '修正内容を示すフォント色（設計内容削除前にチェックマーク：選択時　削除後は無し)
    Public ForeColorNormal As Color = Color.Black '標準フォント色

    'PrintFillPatternをHatchStyleに変換する
    '_printFillPatternのセットは_printBrushColorと_printFillPatternを連動させてセットすることが必要
    Public Function ConvertFillPatternKeyToHatchStyle(ByVal printFillPattern As FillPatternKeys) As System.Drawing.Drawing2D.HatchStyle
        ' Vertical is also the result for any key without a case below.
        Dim printPattern As System.Drawing.Drawing2D.HatchStyle = System.Drawing.Drawing2D.HatchStyle.Vertical
        Select Case printFillPattern
            Case FillPatternKeys.HorizontalLine
                printPattern = System.Drawing.Drawing2D.HatchStyle.Horizontal
            Case FillPatternKeys.VerticalLine
                printPattern = System.Drawing.Drawing2D.HatchStyle.Vertical
            Case FillPatternKeys.UpwardDiagonal
                printPattern = System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal
            Case FillPatternKeys.DownwardDiagonal
                printPattern = System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal
            Case FillPatternKeys.Cross
                printPattern = System.Drawing.Drawing2D.HatchStyle.Cross
            Case FillPatternKeys.DiagonalCross
                printPattern = System.Drawing.Drawing2D.HatchStyle.DiagonalCross
        End Select
        Return printPattern
    End Function

    'String値のByte値を返す
    Function LenB(ByVal stTarget As String) As Integer
        ' Counts bytes in Shift_JIS: "AB" gives 2, and a full-width "あ" gives 2.
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
    End Function

    'String値の指定バイト分を返す
    Function ByteCutString(ByVal targetString As String, ByVal byteLength As Integer) As String
        ' Grows a prefix one character at a time and, at the first prefix that goes over the
        ' limit, returns the prefix one character shorter. For "あいう" with a limit of 5, the
        ' prefixes measure 2, 4 and 6, so the result is "あい". A string that already fits comes
        ' back unchanged, and a limit of 0 gives an empty string.
        Dim rString As String

        If LenB(targetString) > byteLength Then
            For index As Integer = 0 To targetString.Length - 1
                rString = targetString.Substring(0, index + 1)
                If LenB(rString) > byteLength Then
                    rString = targetString.Substring(0, index)
                    Return rString
                End If
            Next
        End If

        Return targetString
    End Function

    '指定バイト長せ指定行数を取り出して再展開する'
    Public Function GetMultilineText(ByVal source As String, ByVal maxRows As Integer, ByVal maxRowBytes As Integer, ByRef row As Integer) As String
        ' Splits the text into pieces of at most maxRowBytes bytes, joins them with vbNewLine,
        ' stops after maxRows pieces, and reports the piece count through row. For "あいうえお" with
        ' maxRows 2 and maxRowBytes 4, the result is "あい" and "うえ" on two lines, with row 2 and
        ' "お" dropped. Any exception is swallowed, so a maxRowBytes of 0 fails at the division and
        ' returns the input unchanged with row untouched.
        Try
            Dim byteLength As Integer = LenB(source)
            Dim rows As Integer = 1 + (byteLength - 1) \ maxRowBytes
            If rows > maxRows Then rows = maxRows

            Dim sourceText As String = source
            source = "" : row = 0
            ' An empty source skips the loop, leaving an empty result and a row count of 0.
            If sourceText.Length > 0 Then
                Do
                    Dim text As String = ByteCutString(sourceText, maxRowBytes)
                    If source.Length > 0 Then source += vbNewLine
                    source += text
                    row += 1
                    If LenB(sourceText) <= LenB(text) Then Exit Do
                    ' ByteCutString always cuts on a character boundary, so restarting one byte
                    ' past the piece never begins in the middle of a double-byte character.
                    sourceText = MidB(sourceText, LenB(text) + 1)
                Loop While row < maxRows
            End If
        Catch ex As Exception

        End Try
        Return source
    End Function

    ''' <summary>
    ''' ツリービューから全ノードのリストを返す
    ''' </summary>
    ''' <param name="nodes">TreeViewのNodesコレクション</param>
    ''' <param name="nodeList">TreeNodeのリスト</param>
    ''' <param name="onlyTerminal">終端ノードのみ登録時にTrueを指定。そうでないときFalse</param>
    ''' <remarks></remarks>
    Public Sub GetAllTreeViewItems(nodes As TreeNodeCollection, _
                                    ByVal nodeList As List(Of TreeNode), _
                                    Optional ByVal onlyTerminal As Boolean = True)

        ' Depth-first traversal: leaves are always added, and with onlyTerminal False each parent
        ' is added before its children. The list is appended to, never cleared, and must not be
        ' Nothing.
        For Each node As TreeNode In nodes
            If node.Nodes.Count = 0 Then
                nodeList.Add(node)
            Else
                If onlyTerminal = False Then
                    nodeList.Add(node)
                End If
                GetAllTreeViewItems(node.Nodes, nodeList, onlyTerminal)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 明るさにあわせて前景色を黒と白で切り替える
    ''' </summary>
    ''' <param name="color"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function IsDark(ByVal color As Color) As Boolean
        ' The weights sum to 3.1, so white scores about 263 against the threshold of 128. Pure red
        ' scores 68 and counts as dark, while pure green scores 136 and does not; alpha is
        ' ignored.
        Dim _brightness As Double = (color.R * 0.8 + color.G * 1.6 + color.B * 0.7) / 3
        If _brightness < 128 Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' XMLに保存するときに使える文字列にコードを変換する
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckXmlElementNameText(text As String) As String
        Dim buffer As String = ""

        ' Keeps each character not found in the set: digits, hyphen, half- and full-width
        ' parentheses, 、, ・, space and ～. For example, "外壁(1)" becomes "外壁".
        For i As Integer = 0 To text.Length - 1
            Dim c As String = text.Substring(i, 1)

            '無効な文字を除去
            '「、」と「・」も除去しておく
            Select Case "0123456789-()、・ ～（）".IndexOf(c)
                Case -1 ' 無効なら
                    buffer = buffer + c
            End Select
        Next

        ' 先頭に半角小数が入っていると無効
        If buffer.Length > 0 AndAlso buffer.First() = "." Then
            buffer = buffer.Remove(0, 1)
        End If

        Return buffer
    End Function

    ''' <summary>
    ''' 方位の日本語名を返す
    ''' </summary>
    ''' <param name="key"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDirectionName(ByVal key As DirectionTypeKeys) As String
        ' None and F have no case, so they produce an empty string.
        Dim name As String = ""
        Select Case key
            Case DirectionTypeKeys.N
                name = "北"
            Case DirectionTypeKeys.E
                name = "東"
            Case DirectionTypeKeys.S
                name = "南"
            Case DirectionTypeKeys.W
                name = "西"
            Case DirectionTypeKeys.H
                name = "真上"
        End Select
        Return name
    End Function

    ''' <summary>
    ''' 方位の日本語名からIDを返す
    ''' </summary>
    ''' <param name="directionName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDirectionKey(ByVal directionName As String) As DirectionTypeKeys
        Dim key As DirectionTypeKeys = DirectionTypeKeys.None
        ' Each Case calls GetDirectionName, so this stays in step with those names. Any other
        ' text, including an empty string, gives None.
        Select Case directionName
            Case GetDirectionName(DirectionTypeKeys.N)
                key = DirectionTypeKeys.N
            Case GetDirectionName(DirectionTypeKeys.E)
                key = DirectionTypeKeys.E
            Case GetDirectionName(DirectionTypeKeys.S)
                key = DirectionTypeKeys.S
            Case GetDirectionName(DirectionTypeKeys.W)
                key = DirectionTypeKeys.W
            Case GetDirectionName(DirectionTypeKeys.H)
                key = DirectionTypeKeys.H
        End Select
        Return key
    End Function

    ''' <summary>
    ''' 省エネ地域区分の名称を返す
    ''' </summary>
    ''' <param name="areaKey"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAreaName(ByVal areaKey As ThermalAreaTypeKeys, _
                                Optional ByVal isRank4 As Boolean = False) As String
        Dim result As String = ""
        Select Case areaKey
            Case ThermalAreaTypeKeys.Ⅰ
                result = "Ⅰ"
            Case ThermalAreaTypeKeys.Ⅱ
                result = "Ⅱ"
            Case ThermalAreaTypeKeys.Ⅲ
                result = "Ⅲ"
            Case ThermalAreaTypeKeys.Ⅳa
                ' Ⅳa and Ⅳb both display as "Ⅳ" unless isRank4 is True, which appends "a" or "b".
                result = "Ⅳ"
                If isRank4 Then result = result + "a"
            Case ThermalAreaTypeKeys.Ⅳb
                result = "Ⅳ"
                If isRank4 Then result = result + "b"
            Case ThermalAreaTypeKeys.Ⅴ
                result = "Ⅴ"
            Case ThermalAreaTypeKeys.Ⅵ
                result = "Ⅵ"
        End Select
        Return result
    End Function

    ''' <summary>
    ''' zipファイルを開く
    ''' </summary>
    ''' <param name="zipFilePath">開くzipファイルパス</param>
    ''' <param name="destFilePath">解凍して保存するパス</param>
    ''' <param name="entryName">開くエントリ名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OpenZipFile(ByVal zipFilePath As String, _
                              ByVal destFilePath As String, _
                              Optional ByVal entryName As String = "") As Boolean
        ' Either returns True or lets the exception propagate, so callers never see False. The
        ' archive is closed in Finally even when reading fails, and disposing the StreamReader
        ' also closes the entry stream. The entry's full text overwrites destFilePath.
        Dim result As Boolean = False

        Try
            If entryName = "" Then
                entryName = ZALLALORConstants.ZipEntryName
            End If

            Dim myZip As C1.C1Zip.C1ZipFile = New C1.C1Zip.C1ZipFile(zipFilePath)
            Try
                myZip.Password = ZALLALORConstants.ZipPassword
                Dim entry As C1.C1Zip.C1ZipEntry = myZip.Entries(entryName)

                Dim reader As System.IO.Stream = entry.OpenReader()
                Using streamSource As New System.IO.StreamReader(reader)
                    Using streamDest As New System.IO.StreamWriter(destFilePath)
                        streamDest.Write(streamSource.ReadToEnd)
                    End Using
                End Using
            Finally
                myZip.Close()
            End Try
            result = True
        Catch ex As Exception
            Throw ex
        End Try

        Return result
    End Function

    ''' <summary>
    ''' 指定ファイルをzip化する
    ''' </summary>
    ''' <param name="zipFilePath">保存するzipファイルのパス</param>
    ''' <param name="destFilePath">zipに圧縮するオリジナルファイルのパス</param>
    ''' <param name="entryName">オリジナルファイルにつけるエントリ名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveZipFile(ByVal zipFilePath As String, _
                                ByVal destFilePath As String, _
                                Optional ByVal entryName As String = "") As Boolean
        ' Here destFilePath is the file read into the archive, stored under entryName, or under
        ' ZipEntryName when entryName is empty, using ZipPassword. Like OpenZipFile, it returns
        ' True or throws, and it closes the archive in Finally.
        Dim result As Boolean = False
        Try
            '①zipファイルの作成（ローカル）
            Dim myZip As C1.C1Zip.C1ZipFile = New C1.C1Zip.C1ZipFile(zipFilePath, True)
            Try
                myZip.Password = ZALLALORConstants.ZipPassword
                If entryName = "" Then
                    entryName = ZALLALORConstants.ZipEntryName
                End If
                myZip.Entries.Add(destFilePath, entryName)

            Finally
                myZip.Close()
            End Try
            result = True
        Catch ex As Exception
            Throw ex
        End Try

        Return result
    End Function

    ''' <summary>
    ''' 外字を含んるかどうか判断する
    ''' </summary>
    ''' <param name="target">判断するテキスト</param>
    ''' <returns>機種依存文字を含む場合その文字の位置を返す</returns>
    ''' <remarks></remarks>
    Public Function InstrExternalStr(ByVal target As String) As Integer
        ' Returns the zero-based index of the first UTF-16 code unit in the BMP Private Use Area
        ' (U+E000 to U+F8FF), or -1 if there is none. For example, "AB" followed by U+E001 gives
        ' 2.
        Dim result As Integer = -1

        For index As Integer = 0 To target.Length - 1
            Dim targetChar As Char = target.Chars(index)
            If targetChar >= ChrW(&HE000) AndAlso targetChar <= ChrW(&HF8FF) Then
                result = index
                Exit For
            End If
        Next

        Return result '含まない場合は-1
    End Function

    '文字列の左から指定のバイト数分抽出する
    Public Function LeftB(ByVal stTarget As String, ByVal iByteSize As Integer) As String
        ' Takes the first iByteSize Shift_JIS bytes: LeftB("あいう", 4) gives "あい". A count that
        ' splits a double-byte character leaves a stray byte that does not decode back to the
        ' original character.
        Return MidB(stTarget, 1, iByteSize)
    End Function

    '文字列内の指定バイト位置から文字列の終わりまでを抽出する
    Public Function MidB(ByVal stTarget As String, ByVal iStart As Integer) As String
        ' iStart is a one-based byte position: MidB("あいう", 3) gives "いう". A start of 1 returns the
        ' whole string, a start of byte length + 1 returns an empty string, and a larger start
        ' makes GetString throw.
        Dim stBuf As String
        Dim bBuffer() As Byte
        Dim en As System.Text.Encoding

        '文字コードを指定してEncodingオブジェクトを作成する
        en = System.Text.Encoding.GetEncoding("Shift_JIS")

        '指定された文字列をバイト配列に変換する
        bBuffer = en.GetBytes(stTarget)

        'デコードする 
        stBuf = en.GetString(bBuffer, iStart - 1, bBuffer.Length - iStart + 1)

        Return stBuf
    End Function

    '文字列内の指定バイト位置から指定バイト長を抽出する
    Public Function MidB(ByVal stTarget As String, ByVal iStart As Integer, ByVal iByteSize As Integer) As String
        ' Throws if iStart - 1 + iByteSize goes past the end of the encoded bytes.
        Dim stBuf As String
        Dim bBuffer() As Byte
        Dim en As System.Text.Encoding

        '文字コードを指定してEncodingオブジェクトを作成する
        en = System.Text.Encoding.GetEncoding("Shift_JIS")

        '指定された文字列をバイト配列に変換する
        bBuffer = en.GetBytes(stTarget)

        'デコードする 
        stBuf = en.GetString(bBuffer, iStart - 1, iByteSize)

        Return stBuf
    End Function

    Public Const DocumentUnitStartKey As Integer = 10    'ドキュメントのユニット開始番号

    Public Const TrueValue As String = "True"
    Public Const FalseValue As String = "False"
    Public Const ExternalStrReplaceStr As String = "$#" '代替文字列

    Public Const ReportMarkChecked As String = "■"  'チェックされた状態
    Public Const ReportMarkUncheck As String = "□" 'チェックされない状態
    Public Const ReportMarkBlank As String = "" '未入力状態
    Public Const ReportMarkEscape As String = "－" '未入力状態

    ''' <summary>
    ''' Entry name used by OpenZipFile and SaveZipFile when their entryName argument is empty; both
    ''' functions always apply ZipPassword to the archive.
    ''' </summary>
    Public Const ZipEntryName As String = "main"
    Public Const ZipPassword As String = "<ZIP_PASSWORD>"
    Public Const MaxGroupNumber As Integer = 100    '設計内容の最大個数

    Public Const DescriptionControlNameHeader As String = "_description"

    ''' <summary>
    ''' In .NET custom formats, "/" is replaced by the current culture's date separator, so the
    ''' separator shown can differ from a slash.
    ''' </summary>
    Public Const DateFormatString As String = "yyyy/MM/dd"   '表示時形式　yyyy年MM月dd日からyyyy/MM/ddに変更
End Module
End Namespace
