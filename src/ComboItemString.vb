''' <summary>
''' ComboBoxのItemSource(ItemsSource)に渡すオブジェクト。<para /> 
''' クラス名と、DisplayとValueのべつを設定する用途に使用する。
''' </summary>
Public Class ComboItemString

    ''' <summary>
    ''' Display・・コンボボックスに表示する文字列
    ''' </summary>
    Public Const DISPLAY_MEMBER_NAME As String = "Display"

    ''' <summary>
    ''' Code・・コードとして返す値
    ''' </summary>
    Public Const VALUE_MEMBER_NAME As String = "Code"

#Region "フィールド"

    ''' <summary>
    ''' Same use as ComboItemAttribute, but Display returns the text without a code prefix.
    ''' </summary>
    Private mParamCode As String          'vParam_code 
    Private mParamDisplay As String

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="strDisplay">表示文字列</param>
    ''' <param name="chrCode">項目コード</param>
    Public Sub New(ByVal strDisplay As String,
                   ByVal chrCode As String
                   )
        ' Nothing is not replaced here, so Code and Display may return Nothing.
        Me.mParamDisplay = strDisplay
        Me.mParamCode = chrCode
    End Sub

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' Code・・・選択された値としてGetする値
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Code() As String
        Get
            Return Me.mParamCode
        End Get
    End Property

    ''' <summary>
    ''' Display・・・コンボボックスに表示する値
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Display() As String
        Get
            Return Me.mParamDisplay
        End Get
    End Property

#End Region

#Region "メソッド"

    Public Overrides Function ToString() As String
        ' The & operator treats Nothing as "", so this never fails on a missing value.
        Return Me.mParamDisplay & "/" & Me.mParamCode
    End Function

#End Region

End Class
