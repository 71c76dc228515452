' Stand-in for GrapeCity.Win.ElTabelle.Editors (the commercial ElTabelle grid's cell editors):
' the ComboBoxEditor that EturanKanri sets on cells through Sheet.CellEditor. A cell with this
' editor holds the index of the chosen item as its value and shows the item's text; it is edited
' with a drop-down list (DataGridViewComboBoxCell).
Imports System.ComponentModel
Imports System.Globalization

Namespace GrapeCity.Win.ElTabelle.Editors

    Public Class ComboBoxEditor
        Private ReadOnly mItems As New List(Of String)
        Private mEditable As Boolean = True
        Private mDropDownWidth As Integer = 0

        ''' <summary>The texts offered; a cell's value is the index into this list.</summary>
        Public ReadOnly Property Items As IList(Of String)
            Get
                Return mItems
            End Get
        End Property

        ''' <summary>False: only an item of the list can be chosen. True: any text can be typed.</summary>
        Public Property Editable As Boolean
            Get
                Return mEditable
            End Get
            Set(ByVal value As Boolean)
                mEditable = value
            End Set
        End Property

        ''' <summary>Width of the open list; 0 means the cell's width.</summary>
        Public Property DropDownWidth As Integer
            Get
                Return mDropDownWidth
            End Get
            Set(ByVal value As Integer)
                mDropDownWidth = value
            End Set
        End Property

        ''' <summary>The text a cell holding value shows.</summary>
        Friend Function TextOf(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If TypeOf value Is String Then
                Return DirectCast(value, String)
            End If
            Dim intIndex As Integer
            Try
                intIndex = Convert.ToInt32(value, CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return Convert.ToString(value, CultureInfo.CurrentCulture)
            End Try
            If intIndex >= 0 AndAlso intIndex < mItems.Count Then
                Return mItems(intIndex)
            End If
            Return ""
        End Function

        ''' <summary>The value a chosen or typed text gives: the item's index, else the text itself.</summary>
        Friend Function ValueOf(ByVal text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Dim intIndex As Integer = mItems.IndexOf(text)
            If intIndex >= 0 Then Return intIndex
            Return text
        End Function
    End Class

    ''' <summary>The grid cell of a ComboBoxEditor: keeps the index as its value, shows the text.</summary>
    Friend Class ComboCell
        Inherits DataGridViewComboBoxCell

        Friend Editor As ComboBoxEditor

        Public Sub New()
        End Sub

        Friend Sub New(ByVal editor As ComboBoxEditor)
            Me.Editor = editor
            For Each strItem As String In editor.Items
                Items.Add(strItem)
            Next
            If editor.DropDownWidth > 0 Then DropDownWidth = editor.DropDownWidth
            FlatStyle = FlatStyle.Flat
            DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        End Sub

        Public Overrides Function Clone() As Object
            Dim objCell As ComboCell = DirectCast(MyBase.Clone(), ComboCell)
            objCell.Editor = Editor
            Return objCell
        End Function

        Public Overrides ReadOnly Property ValueType As Type
            Get
                Return GetType(Object)
            End Get
        End Property

        Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As TypeConverter, ByVal formattedValueTypeConverter As TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
            If Editor Is Nothing Then
                Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
            End If
            Return Editor.TextOf(value)
        End Function

        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As TypeConverter, ByVal valueTypeConverter As TypeConverter) As Object
            If Editor Is Nothing Then
                Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
            End If
            Return Editor.ValueOf(Convert.ToString(formattedValue, CultureInfo.CurrentCulture))
        End Function

        ''' <summary>Sets up the drop-down list that edits this cell (Sheet calls it when editing starts).</summary>
        Friend Sub PrepareCombo(ByVal combo As ComboBox)
            If Editor Is Nothing Then Return
            combo.DropDownStyle = If(Editor.Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            If Editor.DropDownWidth > 0 Then combo.DropDownWidth = Editor.DropDownWidth
            Dim strText As String = Editor.TextOf(Value)
            combo.SelectedIndex = combo.Items.IndexOf(strText)
            If Editor.Editable AndAlso combo.SelectedIndex < 0 Then combo.Text = strText
        End Sub
    End Class

End Namespace
