' Builds the fixed lookup tables for energy-saving regions and prefectures. Prefecture and region
' rows are read from sheets held by FixedDataStorage, while the eight region types are hard-coded.
' Each region row is resolved against FixedDatas.Prefectures by prefecture name and against
' FixedDatas.EnergySavingRegionTypes by key, so both must be constructible before an
' EnergySavingRegionCollection is built. Callers pick the regions of one prefecture, sorted by
' region number, and show each one through ToString as either the Roman-numeral text or the
' numbered sub-text.
Imports Belsara.BaseCollections
Imports Belsara.Utilitys
Imports GrapeCity.Win.ElTabelleSheet
Namespace Belsara.FixedDataObjects


#Region "地域区分クラス"
    <Serializable()> Public Class EnergySavingRegionCollection
        Inherits KeyedCollectionBase(Of Integer, EnergySavingRegion)
        ''' <summary>
        ''' Walks every sheet row, where column 1 holds the region number, column 2 the prefecture
        ''' name and column 3 the municipality. A row whose number converts to 0 (Keys.None) is
        ''' skipped, so blank rows add nothing.
        ''' </summary>
        Public Sub New()
            Dim s As Sheet = FixedDataStorage.EnergySavingRegionSheet
            Dim iRegionKey As EnergySavingRegionType.Keys
            Dim iRow As Integer
            Dim o As EnergySavingRegion
            For iRow = 0 To s.MaxRows - 1
                iRegionKey = ConvertValue.ToInt(s(1, iRow).Text)
                If iRegionKey <> EnergySavingRegionType.Keys.None Then
                    Dim iPrefecture As Int32 = 0
                    o = New EnergySavingRegion(iPrefecture, "")
                    Dim szPref As String = s(2, iRow).Text
                    ' A name not found in the prefecture table yields 0 from GetKeyByText, so such
                    ' an item is only returned for prefectureKey 0.
                    o.PrefectureKey = FixedDatas.Prefectures.GetKeyByText(szPref)
                    o.EnergySavingRegionKey = iRegionKey
                    ' Text and SubText are copied from the region type, e.g. key 地域2 gives Text
                    ' "Ⅰ地域" and SubText "2地域".
                    o.Text = FixedDatas.EnergySavingRegionTypes(iRegionKey).Text
                    o.SubText = FixedDatas.EnergySavingRegionTypes(iRegionKey).SubText
                    o.MunicipalityText = s(3, iRow).Text
                    Add(o)
                End If
            Next iRow
        End Sub

        ''' <summary>
        ''' Returns the regions of one prefecture, keyed and ordered by region number, e.g. rows for
        ''' 地域5 and 地域3 come back as 地域3 then 地域5. SortedList.Add throws ArgumentException on a
        ''' repeated key, so the sheet must not list the same region twice for one prefecture.
        ''' </summary>
        Public Function EnergySavingRegionListOfPrefecture( _
                                ByVal prefectureKey As Integer) As SortedList
            Dim ret As New SortedList
            For Each o As EnergySavingRegion In Me
                If o.PrefectureKey = prefectureKey Then
                    ret.Add(o.EnergySavingRegionKey, o)
                End If
            Next o
            Return ret
        End Function
    End Class

    ''' ----------------------------------------------------------------------------
    ''' <summary>省エネ法地域区分アイテム</summary>
    ''' ----------------------------------------------------------------------------
    <Serializable()> Public Class EnergySavingRegion
        Inherits KeyedTextItemBase(Of Integer)
        Protected _subText As String = ""
        ''' <summary>
        ''' When True, ToString shows the numbered sub-text instead of Text.
        ''' </summary>
        Protected _useSubText As Boolean = False
        Public Sub New(ByVal key As Integer, _
                    ByVal text As String)
            MyBase.New(key, text)
        End Sub
        Private _prefKey As Int32 = 0
        Public Property PrefectureKey() As Int32
            Get
                Return _prefKey
            End Get
            Set(ByVal Value As Int32)
                _prefKey = Value
            End Set
        End Property
        Private _refKey As EnergySavingRegionType.Keys = EnergySavingRegionType.Keys.None
        Public Property EnergySavingRegionKey() As EnergySavingRegionType.Keys
            Get
                Return _refKey
            End Get
            Set(ByVal Value As EnergySavingRegionType.Keys)
                _refKey = Value
            End Set
        End Property
        Private _cityName As String = ""
        Public Property MunicipalityText() As String
            Get
                Return _cityName
            End Get
            Set(ByVal Value As String)
                _cityName = Value
            End Set
        End Property
        Public Property SubText() As String
            Get
                Return _subText
            End Get
            Set(ByVal Value As String)
                _subText = Value
            End Set
        End Property
        Public Property UseSubText() As Boolean
            Get
                Return _useSubText
            End Get
            Set(ByVal Value As Boolean)
                _useSubText = Value
            End Set
        End Property

        ''' <summary>
        ''' With UseSubText set, region 地域3 prints "3地域", otherwise it prints "Ⅱ地域".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim szRet As String = ""
            If _useSubText = True Then
                szRet = _subText
            Else
                szRet = Me.Text
            End If
            Return szRet
        End Function
    End Class
#End Region
    <Serializable()> Public Class EnergySavingRegionTypeCollection
        Inherits KeyedCollectionBase(Of EnergySavingRegionType.Keys, EnergySavingRegionType)
        ''' <summary>
        ''' Text is not unique, because 地域1 and 地域2 both carry "Ⅰ地域"; only the key or SubText tells
        ''' them apart.
        ''' </summary>
        Public Sub New()
            Add(New EnergySavingRegionType(EnergySavingRegionType.Keys.地域1, "Ⅰ地域", "1地域"))
            Add(New EnergySavingRegionType(EnergySavingRegionType.Keys.地域2, "Ⅰ地域", "2地域"))
            Add(New EnergySavingRegionType(EnergySavingRegionType.Keys.地域3, "Ⅱ地域", "3地域"))
            Add(New EnergySavingRegionType(EnergySavingRegionType.Keys.地域4, "Ⅲ地域", "4地域"))
            Add(New EnergySavingRegionType(EnergySavingRegionType.Keys.地域5, "Ⅳa地域", "5地域"))
            Add(New EnergySavingRegionType(EnergySavingRegionType.Keys.地域6, "Ⅳb地域", "6地域"))
            Add(New EnergySavingRegionType(EnergySavingRegionType.Keys.地域7, "Ⅴ地域", "7地域"))
            Add(New EnergySavingRegionType(EnergySavingRegionType.Keys.地域8, "Ⅵ地域", "8地域"))
        End Sub
    End Class
    <Serializable()> Public Class EnergySavingRegionType
        Inherits KeyedTextItemBase(Of EnergySavingRegionType.Keys)
        ''' <summary>
        ''' None is 0, so 地域1 to 地域8 have the values 1 to 8, matching the numbers read from column 1
        ''' of the region sheet.
        ''' </summary>
        Public Enum Keys
            None
            地域1

            地域2
            地域3
            地域4
            地域5
            地域6
            地域7
            地域8
        End Enum
        Protected _subText As String = ""
        Public Sub New(ByVal key As Keys, ByVal text As String)
            MyBase.New(key, text)
        End Sub
        Public Sub New(ByVal key As Keys, ByVal text As String, ByVal subText As String)
            MyBase.New(key, text)
            Me.SubText = subText
        End Sub
        Public Property SubText() As String
            Get
                Return _subText
            End Get
            Set(ByVal Value As String)
                _subText = Value
            End Set
        End Property
    End Class

    <Serializable()> Public Class PrefectureCollection
        Inherits KeyedCollectionBase(Of Integer, Prefecture)
        ''' <summary>
        ''' Cache from prefecture name to key, created on the first GetKeyByText call and filled
        ''' only with names that were found.
        ''' </summary>
        Private _dictionary As Dictionary(Of String, Integer) = Nothing
        Public Sub New()
            Dim s As Sheet = FixedDataStorage.PrefecturesSheet
            Dim iRow As Integer
            Dim o As Prefecture
            Dim iKey As Integer
            Dim szText As String
            For iRow = 0 To s.MaxRows - 1
                ' The cell text is assigned to an Integer by implicit conversion, so a non-numeric
                ' cell raises InvalidCastException. Column 1 is the name that GetKeyByText later
                ' matches.
                iKey = s(0, iRow).Text
                szText = s(1, iRow).Text
                o = New Prefecture(iKey, szText)
                Add(o)
            Next iRow
        End Sub
        ''' <summary>
        ''' Returns the key of the first prefecture whose text equals the name, or 0 when none does.
        ''' Hits are cached so later calls skip the scan, but misses are not cached and rescan the
        ''' whole collection each time.
        ''' </summary>
        Public Function GetKeyByText(ByVal text As String) As Integer
            Dim iRet As Integer = 0
            If _dictionary Is Nothing Then
                _dictionary = New Dictionary(Of String, Integer)
            End If
            If _dictionary.ContainsKey(text) = True Then
                iRet = _dictionary(text)
            Else
                For Each o As Prefecture In Me
                    If o.Text = text Then
                        _dictionary.Add(o.Text, o.Key)
                        iRet = o.Key
                        Exit For
                    End If
                Next
            End If
            Return iRet
        End Function
    End Class
    <Serializable()> Public Class Prefecture
        Inherits KeyedTextItemBase(Of Integer)
        Public Sub New(ByVal key As Integer, ByVal text As String)
            MyBase.New(key, text)
        End Sub
    End Class
End Namespace
