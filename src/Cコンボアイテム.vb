' Keeps a list of text/value pairs and binds it to a WinForms ComboBox, so that the box shows each
' pair's text and SelectedValue returns its value. Callers add pairs with アイテム追加 and then pass a
' ComboBox to コンボ設定, which makes this list the box's data source.
Option Explicit On

Class Cコンボアイテム
	'主　*******************************************************************************
	'機能：コンボボックスに設定するアイテムを管理する。
	'備考：
	'*************************************************************************************
	Friend Structure stItem
		Private mobjText As Object		'項目名
		Private mobjValue As Object		'値
		Friend Sub New(ByVal strText As String, ByVal objValue As Object)
			mobjText = strText
			mobjValue = objValue
		End Sub

		''' <summary>
		''' Binding finds DisplayMember and ValueMember by property name, so Text and Value must
		''' stay public properties for the ComboBox to see them.
		''' </summary>
		Public ReadOnly Property Text() As Object
			Get
				Return mobjText
			End Get
		End Property
		Public ReadOnly Property Value() As Object
			Get
				Return mobjValue
			End Get
		End Property
	End Structure

	''' <summary>
	''' The box uses this list as its data source. An ArrayList sends no change notices, so add
	''' items before calling コンボ設定.
	''' </summary>
	Private myItems As New System.Collections.ArrayList

	Friend Sub コンボ設定(ByRef cboObj As System.Windows.Forms.ComboBox)
		'主　*******************************************************************************
		'機能：コンボボックスにアイテムを設定する。
		'備考：
		'*************************************************************************************

		With cboObj   '//※DataSource設定後にDisplayMember,ValueMemberを設定する

			'//DataSourceへmyItemsを指定
			.DataSource = myItems

			'//DisplayMeberへストラクチャ内部変数のTextを指定
			.DisplayMember = "Text"

			'//ValueMemberへストラクチャ内部変数のValueを指定
			.ValueMember = "Value"

		End With
	End Sub

	Friend Sub アイテム追加(ByVal objText As Object, ByVal objValue As Object)
		'主　*******************************************************************************
		'機能：アイテムTextを追加する。
		'備考：
		'*************************************************************************************
		myItems.Add(New stItem(objText.ToString(), objValue))
	End Sub
End Class
