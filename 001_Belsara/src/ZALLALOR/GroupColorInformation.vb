' Holds one group's colours: a screen display colour plus a print foreground colour, background
' colour and fill pattern. It turns them into GDI+ brushes: a solid brush for display, and for
' print either a solid background brush or a hatch brush when the pattern is a hatch. It
' round-trips to a comma-separated string: ToString writes three ARGB values in hex and the
' pattern as an integer, and the string constructor parses that same layout back.
Option Strict On
Option Explicit On 
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace ZALLALOR
    ''' <summary>
    ''' グループ色情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Class GroupColorInformation

#Region "プロパティ"
        ''' <summary>
        ''' All colours start fully transparent and the pattern starts Solid, and the string
        ''' constructor keeps these defaults when its input is short.
        ''' </summary>
        Private _displayColor As Color = Color.Transparent
        Private _printForeColor As Color = Color.Transparent
        Private _printBackColor As Color = Color.Transparent
        Private _printFillPattern As FillPatternKeys = FillPatternKeys.Solid
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' 色のみのコンストラクタ
        ''' </summary>
        ''' <param name="displayColorValue">表示色</param>
        ''' <param name="printForeColorValue">印刷前景色（印刷パターン）</param>
        ''' <param name="printBackColorValue">印刷背景色</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal displayColorValue As System.Drawing.Color, _
                       ByVal printForeColorValue As System.Drawing.Color, _
                       ByVal printBackColorValue As System.Drawing.Color, _
                       ByVal printFillPatternValue As FillPatternKeys)
            ' Stores the four values as given; no check ties the pattern to the colours.
            Me._displayColor = displayColorValue
            Me._printForeColor = printForeColorValue
            Me._printBackColor = printBackColorValue
            Me._printFillPattern = printFillPatternValue
        End Sub

        ''' <summary>
        ''' パラメータ文字列からの初期化用コンストラクタ
        ''' </summary>
        ''' <param name="parameter">パラメータ文字列</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal parameter As String)
            ' Expects the ToString layout "display,fore,back,pattern"; only the first four parts
            ' are read and any extra ones are ignored.
            Dim strs() As String = parameter.Split(CChar(","))
            ' With fewer than four parts nothing is assigned, and the defaults of transparent and
            ' Solid remain.
            If 4 <= strs.Length Then
                ' AllowHexSpecifier takes bare hex digits with no "0x" prefix, and eight digits
                ' wrap to a negative Integer, e.g. "FFFF0000" gives -65536, which FromArgb turns
                ' into opaque red; text that isn't hex throws FormatException.
                Me._displayColor = System.Drawing.Color.FromArgb(Integer.Parse(strs(0), System.Globalization.NumberStyles.AllowHexSpecifier))
                Me._printForeColor = System.Drawing.Color.FromArgb(Integer.Parse(strs(1), System.Globalization.NumberStyles.AllowHexSpecifier))
                Me._printBackColor = System.Drawing.Color.FromArgb(Integer.Parse(strs(2), System.Globalization.NumberStyles.AllowHexSpecifier))
                ' A VB string-to-enum conversion reads the numeric text ToString wrote, e.g. "0"
                ' becomes member 0; non-numeric text throws InvalidCastException.
                Me._printFillPattern = CType(strs(3), FillPatternKeys)
            End If
        End Sub
#End Region

#Region "メソッド"
        ''' <summary>
        ''' 要素の取り込み
        ''' </summary>
        ''' <param name="item">取り込む要素</param>
        ''' <remarks></remarks>
        Public Sub Import(ByVal item As GroupColorInformation)
            ' Copies all four values from the source item; Color and the enum are value types, so
            ' the two objects stay independent afterward.
            Me._displayColor = item.DisplayColor
            Me._printForeColor = item.PrintForeColor
            Me._printBackColor = item.PrintBackColor
            Me._printFillPattern = item.PrintFillPattern
        End Sub
#End Region

#Region " Property : Color "
        ''' <summary>
        ''' 表示色
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property DisplayColor() As Color
            Get
                Return Me._displayColor
            End Get
            Set(ByVal value As Color)
                Me._displayColor = value
            End Set
        End Property

        ''' <summary>
        ''' 印刷前景色（印刷パターン）
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property PrintForeColor() As Color
            Get
                Return Me._printForeColor
            End Get
            Set(ByVal value As Color)
                Me._printForeColor = value
            End Set
        End Property

        ''' <summary>
        ''' 印刷背景色
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property PrintBackColor() As Color
            Get
                Return Me._printBackColor
            End Get
            Set(ByVal value As Color)
                Me._printBackColor = value
            End Set
        End Property

        ''' <summary>
        ''' 塗りつぶし用のパターン
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property PrintFillPattern() As FillPatternKeys
            Get
                Return Me._printFillPattern
            End Get
            Set(ByVal value As FillPatternKeys)
                Me._printFillPattern = value
            End Set
        End Property
#End Region

#Region " Function : 値を返す "
        ''' <summary>
        ''' 表示色のブラシ
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property DisplayBrush() As Brush
            Get
                Dim res As Brush
                ' Each read creates a new brush, so the caller owns it and must dispose it.
                res = New SolidBrush(Me._displayColor)
                Return res
            End Get
        End Property
        ''' <summary>
        ''' 印刷色のブラシ
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property PrintBrush() As Brush
            Get

                ' Solid and Transparent patterns both paint plain PrintBackColor; only hatch
                ' patterns use the foreground colour.
                If Me.IsPrintFillPattern() = False Then
                    Dim res As Brush
                    res = New SolidBrush(Me.PrintBackColor)
                    Return res
                Else
                    Dim res As HatchBrush
                    ' Hatch lines use PrintForeColor over PrintBackColor, and this brush is
                    ' likewise new per read and owned by the caller.
                    res = New HatchBrush(ToPrintHatchStyle(), Me.PrintForeColor, Me.PrintBackColor)
                    Return res
                End If
            End Get
        End Property
        ''' <summary>
        ''' 印刷時に網掛けを使用する場合は「真」
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsPrintFillPattern() As Boolean
            ' True for every pattern other than Solid and Transparent, which selects the
            ' hatch-brush branch in PrintBrush.
            If Me.PrintFillPattern <> FillPatternKeys.Solid AndAlso _
                Me.PrintFillPattern <> FillPatternKeys.Transparent Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' 印刷時の網掛けの実値を返します。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ToPrintHatchStyle() As HatchStyle
            ' Horizontal is the fallback for any pattern with no case below, including Solid and
            ' Transparent.
            Dim result As HatchStyle = HatchStyle.Horizontal
            Select Case PrintFillPattern
                Case FillPatternKeys.HorizontalLine
                    result = HatchStyle.Horizontal
                Case FillPatternKeys.VerticalLine
                    result = HatchStyle.Vertical
                ' Upward diagonal maps to ForwardDiagonal and downward to BackwardDiagonal in the
                ' GDI+ naming.
                Case FillPatternKeys.UpwardDiagonal
                    result = HatchStyle.ForwardDiagonal
                Case FillPatternKeys.DownwardDiagonal
                    result = HatchStyle.BackwardDiagonal
                Case FillPatternKeys.Cross
                    result = HatchStyle.Cross
                Case FillPatternKeys.DiagonalCross
                    result = HatchStyle.DiagonalCross
            End Select
            Return result
        End Function

#End Region

        ''' <summary>
        ''' Hex is written without padding, e.g. Color.Transparent has ARGB 00FFFFFF and is written
        ''' "FFFFFF", which parses back to the same ARGB; the pattern is written as its integer so
        ''' the string constructor can read it.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _
                Me._displayColor.ToArgb().ToString("X") & "," & _
                Me._printForeColor.ToArgb().ToString("X") & "," & _
                Me._printBackColor.ToArgb().ToString("X") & "," & _
                CInt(Me._printFillPattern).ToString()
        End Function
    End Class
End Namespace
