' A selection dialog where each added entry shows a shell icon for a path next to a radio button
' whose Tag holds that path. Callers add entries with AddItem and show the form, then read
' SelectedPath and the DialogResult set by the OK or Cancel button. Entries are stacked downward
' under the message label, each placed from the previous picture box, so the two lists stay in
' step by index.
Imports System.Runtime.InteropServices
Imports System.IO
Public Class MainForm

    Private Structure SHFILEINFO
        '使用する構造体。APIから使われる際に埋められる	
        Public hIcon As IntPtr
        '関連付けられたアイコンのハンドル	
        Public iIcon As IntPtr
        'アイコンインデックス	
        Public dwAttributes As Integer
        'ファイルの属性値	
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public szDisplayName As String
        'ファイルが所属するフォルダ名	
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public szTypeName As String
        '作成元アプリケーション名	
    End Structure

    Private Declare Function SHGetFileInfo Lib "shell32.dll" _
            (ByVal pszPath As String, _
            ByVal dwFileAttributes As Integer, _
            ByRef psfi As SHFILEINFO, _
            ByVal cbFileInfo As Integer, _
            ByVal uFlags As Integer) As IntPtr

    Private Const SHGFI_ICON As Integer = &H100 'アイコン・リソースの取得	
    ''' <summary>
    ''' LARGEICON is zero, so passing SHGFI_ICON alone returns the large icon, which suits the 32x32
    ''' picture boxes.
    ''' </summary>
    Private Const SHGFI_LARGEICON As Integer = &H0 '大きいアイコン	
    Private Const SHGFI_SMALLICON As Integer = &H1 '小さいアイコン	

    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean


    ''' <summary>
    ''' Both lists grow together in AddItem, so index i in each belongs to the same entry.
    ''' </summary>
    Private _radioButtonList As List(Of System.Windows.Forms.RadioButton)
    Private _pictureBoxList As List(Of System.Windows.Forms.PictureBox)

    Public Sub New()
MyBase.New()
        InitializeComponent()
        ' The lists must exist before any AddItem call, which reads their counts.
        _pictureBoxList = New List(Of System.Windows.Forms.PictureBox)
        _radioButtonList = New List(Of System.Windows.Forms.RadioButton)
    End Sub

    Public Sub AddItem(ByVal text As String, ByVal tagValue As String)
        'ファイル・フォルダのアイコンを表示するPictureBox
        Dim pic As New System.Windows.Forms.PictureBox
        Me.Controls.Add(pic)
        ' The first picture sits 12 pixels under the message label; each later one goes 8 pixels
        ' below the last, so with a 32-pixel box the rows are 40 pixels apart.
        If _pictureBoxList.Count = 0 Then
            pic.Location = New Point(33, _messageLabel.Bottom + 12)
        Else
            Dim lastPic As PictureBox = _pictureBoxList(_pictureBoxList.Count - 1)
            pic.Location = New Point(lastPic.Left, lastPic.Bottom + 8)
        End If
        pic.Size = New Size(32, 32)
        pic.Visible = True

        SetIcon(pic, tagValue)

        _pictureBoxList.Add(pic)

        Dim rb As New System.Windows.Forms.RadioButton
        Me.Controls.Add(rb)
        ' The radio button is centred on the icon's height and starts 8 pixels to its right, for
        ' example 33 + 32 + 8 = 73.
        rb.Location = New Point(pic.Right + 8, pic.Top + pic.Height / 2 - rb.Height / 2)
        ' The width mirrors the left margin on the right: with a 400-pixel client area and Left
        ' 73, the width is 400 - 146 = 254.
        rb.Size = New Size(Me.ClientSize.Width - rb.Left * 2, rb.Height)
        rb.Text = text
        rb.Tag = tagValue
        rb.Visible = True

        _radioButtonList.Add(rb)
    End Sub

    Public ReadOnly Property RadioButtons() As List(Of System.Windows.Forms.RadioButton)
        Get
            Return _radioButtonList
        End Get
    End Property

    Public ReadOnly Property PictureBoxes() As List(Of System.Windows.Forms.PictureBox)
        Get
            Return _pictureBoxList
        End Get
    End Property

    Private Sub SetIcon(ByVal pic As System.Windows.Forms.PictureBox, ByVal path As String)
        If File.Exists(path) AndAlso Environment.OSVersion.Platform = PlatformID.Win32NT Then
            'The type of hIcon is IntPtr. It's defined by Icon Structure in .NET framework.
            Dim hIcon As IntPtr

            'SHFILEINFO カラの構造体を作る
            Dim shfi As New SHFILEINFO()

            'SHGetFileInfo関数を呼び出す
            hIcon = SHGetFileInfo( _
                path, _
                0, _
                shfi, _
                Marshal.SizeOf(shfi), _
                SHGFI_ICON)


            ' A zero return means the shell found no icon, so the picture box keeps no image.
            If False = hIcon.Equals(System.IntPtr.Zero) Then
                'アイコンを取り出す
                Dim icon As System.Drawing.Icon = System.Drawing.Icon.FromHandle(shfi.hIcon)

                ' The bitmap is drawn before the wrapper is disposed and the native handle
                ' returned by the shell is destroyed.
                pic.Image = icon.ToBitmap
                icon.Dispose()
                DestroyIcon(shfi.hIcon)
            End If
        Else
            ' Paths that are not existing files, such as folders, and non-NT platforms get no
            ' icon.
            pic.Image = Nothing
        End If
    End Sub

    Public ReadOnly Property SelectedPath() As String
        Get
            ' The result is empty when no button is checked; otherwise it is the first checked
            ' button's Tag, in the order the entries were added.
            Dim ret As String = ""
            For Each rb As RadioButton In _radioButtonList
                If rb.Checked Then
                    ret = rb.Tag.ToString
                    Exit For
                End If
            Next
            Return ret
        End Get
    End Property

    Public Property ProgramTitle()
        Get
            Return _programTitleLabel.Text
        End Get
        Set(ByVal value)
            _programTitleLabel.Text = value
        End Set
    End Property

    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub _cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


End Class
