''' <summary>
''' ComboBoxのItemSource(ItemsSource)に渡すオブジェクト。<para /> 
''' クラス名と、DisplayとValueのべつを設定する用途に使用する。
''' </summary>
Public Class ComboItemAttribute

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
    ''' After construction mParamCode and mParamDisplay are never Nothing; mParamAttribute may be.
    ''' </summary>
    Private mParamCode As String          'vParam_code 
    Private mParamDisplay As String
    Private mParamAttribute As String
    Private mPatamValue As Integer          'vParam_value 

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="strDisplay">表示文字列</param>
    ''' <param name="strCode">項目コード</param>
    Public Sub New(ByVal strDisplay As String,
                   ByVal strCode As String,
                   ByVal strAttribute As String,
                   ByVal intValue As Integer
                   )
        Me.mParamDisplay = strDisplay
        Me.mParamCode = strCode
        Me.mParamAttribute = strAttribute
        Me.mPatamValue = intValue

        ' Nothing becomes empty so that Display can read mParamCode.Length and the concatenations
        ' always give text.
        If Me.mParamDisplay Is Nothing Then
            Me.mParamDisplay = String.Empty
        End If

        If Me.mParamCode Is Nothing Then
            Me.mParamCode = String.Empty
        End If

    End Sub

#End Region

#Region "プロパティ"

    Public ReadOnly Property Attribute() As String
        Get
            Return Me.mParamAttribute
        End Get
    End Property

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
            ' Example: code "01" with display "東京" gives "01:東京"; an empty code gives just "東京".
            If Me.mParamCode.Length < 1 Then
                Return Me.mParamDisplay
            End If
            Return Me.mParamCode & ":" & Me.mParamDisplay
        End Get
    End Property

    ''' <summary>
    ''' The display string alone, without the code prefix that Display adds.
    ''' </summary>
    Public ReadOnly Property Text() As String
        Get
            Return Me.mParamDisplay
        End Get
    End Property

#End Region

#Region "メソッド"

    Public Overrides Function ToString() As String
        ' Example: display "A", code "1" and attribute "x" give "A/1(x)"; a Nothing attribute
        ' gives "A/1()".
        Return Me.mParamDisplay & "/" & Me.mParamCode & "(" & Me.mParamAttribute & ")"
    End Function

    ''' <summary>
    ''' The integer passed to the constructor, kept apart from Code.
    ''' </summary>
    Public ReadOnly Property Value As Integer
        Get
            Return Me.mPatamValue
        End Get
    End Property

#End Region

End Class
