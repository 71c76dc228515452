Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  このクラスで使用されるキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("EturanKanri.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  すべてのリソース検索について、現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn120_30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn120_30", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn120_30set() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn120_30set", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btnF背景01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btnF背景01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btnF背景01off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btnF背景01off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn受付01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn受付01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn戻る01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn戻る01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn検索01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn検索01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ＦＤ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ＦＤ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.icon 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property hikazei() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("hikazei", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.icon 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property icon_tokurin() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("icon_tokurin", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property menuロゴR03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menuロゴR03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property PC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property カレンダー() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("カレンダー", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property カレンダー小() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("カレンダー小", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ファイル() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ファイル", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ファンクション有効() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ファンクション有効", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ファンクション無効() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ファンクション無効", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property プリンタ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("プリンタ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property プレビュー() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("プレビュー", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_水030() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_水030", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_水032() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_水032", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_水033() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_水033", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_水055() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_水055", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_水057() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_水057", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_緑044() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_緑044", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_緑055() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_緑055", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_青033() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_青033", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_青034() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_青034", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_青049() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_青049", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_青053() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_青053", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_青055() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_青055", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ボタン背景_青074() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ボタン背景_青074", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン140_40_不可() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン140_40_不可", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン140_40_可() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン140_40_可", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン140_40_可強調() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン140_40_可強調", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン175_55_不可() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン175_55_不可", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン175_55_可() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン175_55_可", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン200_40_不可() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン200_40_不可", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン200_40_可() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン200_40_可", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン215_40_不可() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン215_40_不可", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン215_40_可() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン215_40_可", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン215_40_可強調() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン215_40_可強調", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン215_55_不可() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン215_55_不可", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニューボタン215_55_可() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューボタン215_55_可", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ロゴ_非課税世帯給付金() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ロゴ_非課税世帯給付金", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ロゴ_非課税世帯給付金_横長() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ロゴ_非課税世帯給付金_横長", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ロゴ二行_臨時特別給付金() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ロゴ二行_臨時特別給付金", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 中止() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("中止", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 停止() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("停止", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 取り込み() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("取り込み", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.string 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 名称表記0臨給() As String
            Get
                Return ResourceManager.GetString("名称表記0臨給", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  system.string 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 名称表記1子育() As String
            Get
                Return ResourceManager.GetString("名称表記1子育", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  system.string 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 名称表記2年金() As String
            Get
                Return ResourceManager.GetString("名称表記2年金", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 子育て画面バーコード背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("子育て画面バーコード背景", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 子育て画面ファンクション背景有効() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("子育て画面ファンクション背景有効", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 子育て画面ファンクション背景無効() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("子育て画面ファンクション背景無効", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 子育て画面ボタン120_30選択() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("子育て画面ボタン120_30選択", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 子育て画面ボタン120_30非選択() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("子育て画面ボタン120_30非選択", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 子育て画面ロゴH29() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("子育て画面ロゴH29", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 子育て画面受付ボタン() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("子育て画面受付ボタン", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 子育て画面戻るボタン背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("子育て画面戻るボタン背景", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 子育て画面振込背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("子育て画面振込背景", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 子育て画面検索ボタン() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("子育て画面検索ボタン", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 子育て画面背景H29() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("子育て画面背景H29", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.string 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 帳票印字名0臨給() As String
            Get
                Return ResourceManager.GetString("帳票印字名0臨給", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  system.string 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 帳票印字名1子育() As String
            Get
                Return ResourceManager.GetString("帳票印字名1子育", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  system.string 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 帳票印字名2年金() As String
            Get
                Return ResourceManager.GetString("帳票印字名2年金", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 戻る小() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("戻る小", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 振込背景01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("振込背景01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 更新() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("更新", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 検索ボタン用アイコン() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("検索ボタン用アイコン", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 検索小() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("検索小", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 検索小1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("検索小1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 消しゴム() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("消しゴム", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.icon 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 画面アイコンH29子育て() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("画面アイコンH29子育て", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.icon 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 画面アイコンR02特給() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("画面アイコンR02特給", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 管理ボタン背景_水044_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("管理ボタン背景_水044_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 管理ボタン背景_青044_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("管理ボタン背景_青044_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 管理ボタン背景_青045_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("管理ボタン背景_青045_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時特別給付金main画面() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時特別給付金main画面", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面バーコード背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面バーコード背景", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面バーコード背景検証() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面バーコード背景検証", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面ファンクション背景有効() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面ファンクション背景有効", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面ファンクション背景有効検証() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面ファンクション背景有効検証", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面ファンクション背景無効() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面ファンクション背景無効", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面ファンクション背景無効検証() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面ファンクション背景無効検証", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面ボタン120_30選択() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面ボタン120_30選択", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面ボタン120_30非選択() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面ボタン120_30非選択", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面ロゴR02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面ロゴR02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面受付ボタン() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面受付ボタン", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面戻るボタン背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面戻るボタン背景", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面振込背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面振込背景", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面振込背景検証() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面振込背景検証", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面検索ボタン() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面検索ボタン", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面背景H29検証() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面背景H29検証", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時画面背景R02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("臨時画面背景R02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.string 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 臨時給付動作モード() As String
            Get
                Return ResourceManager.GetString("臨時給付動作モード", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 試食() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("試食", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 貼り付け() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("貼り付け", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 選択() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("選択", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 鉛筆() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("鉛筆", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 非課税バーコード背景01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("非課税バーコード背景01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  system.drawing.bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 非課税世帯給付金main画面() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("非課税世帯給付金main画面", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
