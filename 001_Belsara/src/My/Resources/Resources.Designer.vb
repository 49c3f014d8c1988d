Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property BrowsNew() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BrowsNew", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BrowsNew1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BrowsNew1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Clear() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Clear", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Copy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Copy", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cut() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cut", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [Delete]() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Diagram_AllGroup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Diagram_AllGroup", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Diagram_Base() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Diagram_Base", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Diagram_Grouping() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Diagram_Grouping", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Document() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Document", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DocumentText() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DocumentText", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit_Redo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Edit_Redo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit_Undo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Edit_Undo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FENLANIX_App() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("FENLANIX_App", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property FENLANIX_Doc() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("FENLANIX_Doc", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Excel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Excel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ExpJoint() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ExpJoint", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FolderClosed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FolderClosed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FolderOpen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FolderOpen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GoLtr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GoLtr", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GoRtl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GoRtl", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GoToNext() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GoToNext", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GoToParentFolder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GoToParentFolder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GoToPrevious() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GoToPrevious", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GoToPreviousMessage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GoToPreviousMessage", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Help", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property HTMLPage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HTMLPage", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InputDecreaseValue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("InputDecreaseValue", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InputRoomName() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("InputRoomName", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InsertRow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("InsertRow", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property License() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("License", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MoveDown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MoveDown", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MoveUp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MoveUp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NavBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NavBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NavForward() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NavForward", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NewDocument() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewDocument", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NewFolder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewFolder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [Open]() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Open", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Paste() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Paste", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pdficon_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pdficon_small", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Print() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Print", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Print1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Print1", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Printer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Printer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PrintPreview() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PrintPreview", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Properties() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Properties", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RegistOpenings() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("RegistOpenings", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Renewal_sample() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Renewal_sample", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RightArrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RightArrow", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RightArrow2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RightArrow2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Save", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SaveDocument() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveDocument", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SortGroup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SortGroup", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZoomArea() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ZoomArea", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZoomIn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ZoomIn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZoomOut() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ZoomOut", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property スプラッシュ画像() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("スプラッシュ画像", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ナビゲーション_戻る() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ナビゲーション_戻る", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ナビゲーション_次へ進む() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ナビゲーション_次へ進む", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住戸_光視_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住戸_光視_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住戸_更新_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住戸_更新_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住戸_温熱_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住戸_温熱_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住戸_火災_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住戸_火災_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住戸_空気環境_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住戸_空気環境_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住戸_維持管理_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住戸_維持管理_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住戸_防犯_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住戸_防犯_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住戸_音_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住戸_音_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住戸_高齢者_共用_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住戸_高齢者_共用_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住戸_高齢者_専用_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住戸_高齢者_専用_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住戸評価項目選択_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住戸評価項目選択_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住棟_劣化_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住棟_劣化_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住棟_更新_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住棟_更新_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住棟_構造_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住棟_構造_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住棟_火災_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住棟_火災_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 住棟_維持管理_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("住棟_維持管理_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 動作モード_変更() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("動作モード_変更", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 動作モード_変更建設申請() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("動作モード_変更建設申請", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 動作モード_建設申請() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("動作モード_建設申請", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 動作モード_新規() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("動作モード_新規", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 合計() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("合計", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 地域特性_暑熱地域() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("地域特性_暑熱地域", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 変更設計_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("変更設計_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 外壁() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("外壁", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 届出書() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("届出書", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 更新_入力ガイド_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("更新_入力ガイド_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 杭基礎_場所打ち杭() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("杭基礎_場所打ち杭", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 杭基礎_場所打ち杭_既製杭() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("杭基礎_場所打ち杭_既製杭", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 杭基礎_既製杭() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("杭基礎_既製杭", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 構成図_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("構成図_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 汎用フレーム() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("汎用フレーム", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 申請書_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("申請書_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 省エネ計画書() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("省エネ計画書", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 窓() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("窓", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 結果確認_42x42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("結果確認_42x42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 評価済み() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("評価済み", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 長期_42x36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("長期_42x36", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
