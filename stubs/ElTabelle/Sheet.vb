' Stand-in for GrapeCity.Win.ElTabelle.Sheet, the grid control of the commercial ElTabelle
' component, which can't be had here. This Sheet is a Windows Forms control holding a
' DataGridView; it has only the members that EturanKanri uses, each doing its work on that grid:
' cells are addressed as (column, row) from 0, values written are shown and read back, Sort
' sorts the rows, a ComboBoxEditor set on a cell offers its items, SetBorder draws lines, the
' layout comes from a SheetData (see SheetData.vb). Left out: text overflowing into the next empty
' cell (AllowCellOverflow is kept but the grid clips text at its cell) and the footer areas,
' which the grid doesn't have (their colours are only kept).
Imports System.ComponentModel
Imports System.Globalization

Namespace GrapeCity.Win.ElTabelle

    <DefaultEvent("ValueChanged")>
    Public Class Sheet
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mGrid As SheetGrid
        Private mData As SheetData
        Private mRedraw As Boolean = True
        Private mEditType As EditType = EditType.Normal
        Private mCellRange As New Range(0, 0, 0, 0)
        Private mWriting As Integer = 0
        Private mEditStartText As String = Nothing
        Private mClipMode As DataTransferMode = DataTransferMode.Value
        Private mHighlightEditText As Boolean = True
        Private mAllowCellOverflow As Boolean = False
        Private mAutoExtendLastRow As Boolean = False
        Private mCrossCursor As Cursor = Nothing
        Private ReadOnly mRows As RowCollection
        Private ReadOnly mColumns As ColumnCollection
        Private ReadOnly mColumnHeaders As ColumnHeaderCollection
        Private ReadOnly mRowHeaders As HeaderArea
        Private ReadOnly mCornerHeaders As HeaderArea
        Private ReadOnly mColumnFooters As New HeaderArea(New DataGridViewCellStyle)
        Private ReadOnly mRowFooters As New HeaderArea(New DataGridViewCellStyle)
        Private ReadOnly mCornerFooters As New HeaderArea(New DataGridViewCellStyle)
        Private ReadOnly mLeftFooters As New HeaderArea(New DataGridViewCellStyle)
        Private ReadOnly mTopFooters As New HeaderArea(New DataGridViewCellStyle)

        ''' <summary>Raised when the user changes a cell's value (not when code writes one).</summary>
        Public Event ValueChanged As ValueChangedEventHandler
        ''' <summary>Raised when the sheet scrolls.</summary>
        Public Event Scroll As EventHandler

        Public Sub New()
            mGrid = New SheetGrid(Me)
            With mGrid
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .AllowUserToOrderColumns = False
                .RowHeadersVisible = False
                .MultiSelect = True
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .EnableHeadersVisualStyles = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                .DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
                .DefaultCellStyle.SelectionBackColor = Color.PaleGreen
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            End With
            mRows = New RowCollection(mGrid)
            mColumns = New ColumnCollection(mGrid)
            mColumnHeaders = New ColumnHeaderCollection(mGrid)
            mRowHeaders = New HeaderArea(mGrid.RowHeadersDefaultCellStyle)
            mCornerHeaders = New HeaderArea(mGrid.TopLeftHeaderCell.Style)
            Controls.Add(mGrid)
            AddHandler mGrid.Click, Sub(s, e) OnClick(e)
            AddHandler mGrid.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler mGrid.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler mGrid.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler mGrid.Scroll, Sub(s, e) RaiseEvent Scroll(Me, EventArgs.Empty)
            AddHandler mGrid.CellValueChanged, AddressOf Grid_CellValueChanged
            AddHandler mGrid.CellBeginEdit, AddressOf Grid_CellBeginEdit
            AddHandler mGrid.CellPainting, AddressOf Grid_CellPainting
            AddHandler mGrid.EditingControlShowing, AddressOf Grid_EditingControlShowing
            AddHandler mGrid.DataError, Sub(s, e) e.ThrowException = False
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(320, 200)
            End Get
        End Property

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            ' Mono's DataGridView ends the current edit when the form first makes its BindingContext,
            ' which its combo cell asks for as its editing starts: made here, before any editing.
            If mGrid.BindingContext Is Nothing Then Return
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            mGrid.Focus()
        End Sub

#Region "Layout"
        ''' <summary>The layout: columns, headers, widths, rows (see SheetData.vb).</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Data As SheetData
            Get
                Return mData
            End Get
            Set(ByVal value As SheetData)
                mData = value
                If value Is Nothing Then Return
                mWriting += 1
                Try
                    mGrid.Rows.Clear()
                    mGrid.Columns.Clear()
                    mGrid.RowTemplate.Height = value.RowHeight
                    mGrid.ColumnHeadersHeight = value.HeaderHeight
                    For Each objData As SheetData.ColumnData In value.Columns
                        Dim objColumn As DataGridViewColumn = NewColumn(objData.Width)
                        objColumn.HeaderText = String.Join(vbLf, objData.Captions)
                        objColumn.Visible = Not objData.Hidden
                        objColumn.Tag = objData.Locked
                        mGrid.Columns.Add(objColumn)
                    Next
                    mGrid.RowCount = Math.Max(0, value.MaxRows)
                    EditType = value.EditType
                Finally
                    mWriting -= 1
                End Try
            End Set
        End Property

        Private Function NewColumn(ByVal intWidth As Integer) As DataGridViewColumn
            Dim objColumn As New DataGridViewTextBoxColumn
            objColumn.Width = Math.Max(intWidth, 2)
            objColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            objColumn.Tag = False
            Return objColumn
        End Function

        Public Property MaxRows As Integer
            Get
                Return mGrid.RowCount
            End Get
            Set(ByVal value As Integer)
                mWriting += 1
                Try
                    If value <= 0 Then
                        mGrid.Rows.Clear()
                    ElseIf value <> mGrid.RowCount Then
                        If mGrid.ColumnCount = 0 Then Return
                        If value < mGrid.RowCount AndAlso mGrid.IsCurrentCellInEditMode Then mGrid.EndEdit()
                        mGrid.RowCount = value
                    End If
                Finally
                    mWriting -= 1
                End Try
            End Set
        End Property

        Public Property MaxColumns As Integer
            Get
                Return mGrid.ColumnCount
            End Get
            Set(ByVal value As Integer)
                mWriting += 1
                Try
                    Do While mGrid.ColumnCount > Math.Max(value, 0)
                        mGrid.Columns.RemoveAt(mGrid.ColumnCount - 1)
                    Loop
                    Do While mGrid.ColumnCount < value
                        Dim intWidth As Integer = 80
                        If mGrid.ColumnCount > 0 Then intWidth = mGrid.Columns(mGrid.ColumnCount - 1).Width
                        mGrid.Columns.Add(NewColumn(intWidth))
                    Loop
                Finally
                    mWriting -= 1
                End Try
            End Set
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property Rows As RowCollection
            Get
                Return mRows
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property Columns As ColumnCollection
            Get
                Return mColumns
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property ColumnHeaders As ColumnHeaderCollection
            Get
                Return mColumnHeaders
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property RowHeaders As HeaderArea
            Get
                Return mRowHeaders
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property CornerHeaders As HeaderArea
            Get
                Return mCornerHeaders
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property ColumnFooters As HeaderArea
            Get
                Return mColumnFooters
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property RowFooters As HeaderArea
            Get
                Return mRowFooters
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property CornerFooters As HeaderArea
            Get
                Return mCornerFooters
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property LeftFooters As HeaderArea
            Get
                Return mLeftFooters
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property TopFooters As HeaderArea
            Get
                Return mTopFooters
            End Get
        End Property

        ''' <summary>Colour of the area below and right of the cells.</summary>
        Public Property GrayAreaColor As Color
            Get
                Return mGrid.BackgroundColor
            End Get
            Set(ByVal value As Color)
                mGrid.BackgroundColor = value
            End Set
        End Property

        ''' <summary>Back colour of the selected cells.</summary>
        Public Property HighlightColor As Color
            Get
                Return mGrid.DefaultCellStyle.SelectionBackColor
            End Get
            Set(ByVal value As Color)
                mGrid.DefaultCellStyle.SelectionBackColor = value
            End Set
        End Property

        ''' <summary>Mouse cursor over the cells; Nothing gives the default one.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CrossCursor As Cursor
            Get
                Return mCrossCursor
            End Get
            Set(ByVal value As Cursor)
                mCrossCursor = value
                mGrid.Cursor = If(value, Cursors.Default)
            End Set
        End Property

        ''' <summary>False stops painting the sheet until it is set True again.</summary>
        Public Property Redraw As Boolean
            Get
                Return mRedraw
            End Get
            Set(ByVal value As Boolean)
                If value = mRedraw Then Return
                mRedraw = value
                ' Painted at once, so that turning it on and off again shows the current cells.
                If value Then mGrid.Refresh()
            End Set
        End Property
#End Region

#Region "Cells"
        Default Public ReadOnly Property Item(ByVal column As Integer, ByVal row As Integer) As Cell
            Get
                Return New Cell(Me, column, row)
            End Get
        End Property

        Friend Function GridCell(ByVal column As Integer, ByVal row As Integer) As DataGridViewCell
            Return mGrid.Rows(row).Cells(column)
        End Function

        Friend Sub WriteValue(ByVal column As Integer, ByVal row As Integer, ByVal value As Object)
            mWriting += 1
            Try
                GridCell(column, row).Value = value
            Finally
                mWriting -= 1
            End Try
        End Sub

        Friend Function TextOf(ByVal cell As DataGridViewCell) As String
            Dim objCombo As Editors.ComboCell = TryCast(cell, Editors.ComboCell)
            If objCombo IsNot Nothing AndAlso objCombo.Editor IsNot Nothing Then
                Return objCombo.Editor.TextOf(cell.Value)
            End If
            If cell.Value Is Nothing OrElse IsDBNull(cell.Value) Then Return ""
            Return Convert.ToString(cell.Value, CultureInfo.CurrentCulture)
        End Function

        ''' <summary>The current cell (where the user is); (-1, -1) when there is none.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property ActivePosition As Position
            Get
                Dim objAddress As Point = mGrid.CurrentCellAddress
                Return New Position(objAddress.X, objAddress.Y)
            End Get
            Set(ByVal value As Position)
                mGrid.CurrentCell = GridCell(value.Column, value.Row)
            End Set
        End Property

        ''' <summary>The cell that CellText, CellEditor and CellAlignHorizontal work on.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellPosition As Position
            Get
                Return New Position(mCellRange.FirstColumn, mCellRange.FirstRow)
            End Get
            Set(ByVal value As Position)
                mCellRange = New Range(value.Column, value.Row, value.Column, value.Row)
            End Set
        End Property

        ''' <summary>The cells that the Cell... properties work on (CellPosition sets a one-cell range).</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellRange As Range
            Get
                Return mCellRange
            End Get
            Set(ByVal value As Range)
                mCellRange = value
            End Set
        End Property

        Private Iterator Function RangeCells(ByVal range As Range) As IEnumerable(Of DataGridViewCell)
            For intRow As Integer = Math.Max(range.FirstRow, 0) To Math.Min(range.LastRow, mGrid.RowCount - 1)
                For intColumn As Integer = Math.Max(range.FirstColumn, 0) To Math.Min(range.LastColumn, mGrid.ColumnCount - 1)
                    Yield GridCell(intColumn, intRow)
                Next
            Next
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellText As String
            Get
                Return TextOf(GridCell(mCellRange.FirstColumn, mCellRange.FirstRow))
            End Get
            Set(ByVal value As String)
                mWriting += 1
                Try
                    For Each objCell As DataGridViewCell In RangeCells(mCellRange)
                        objCell.Value = value
                    Next
                Finally
                    mWriting -= 1
                End Try
            End Set
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellBackColor As Color
            Get
                Return GridCell(mCellRange.FirstColumn, mCellRange.FirstRow).Style.BackColor
            End Get
            Set(ByVal value As Color)
                For Each objCell As DataGridViewCell In RangeCells(mCellRange)
                    objCell.Style.BackColor = value
                Next
            End Set
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellAlignHorizontal As AlignHorizontal
            Get
                Select Case GridCell(mCellRange.FirstColumn, mCellRange.FirstRow).InheritedStyle.Alignment
                    Case DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                        Return AlignHorizontal.Center
                    Case DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                        Return AlignHorizontal.Right
                    Case Else
                        Return AlignHorizontal.Left
                End Select
            End Get
            Set(ByVal value As AlignHorizontal)
                Dim enmAlign As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft
                If value = AlignHorizontal.Center Then enmAlign = DataGridViewContentAlignment.MiddleCenter
                If value = AlignHorizontal.Right Then enmAlign = DataGridViewContentAlignment.MiddleRight
                For Each objCell As DataGridViewCell In RangeCells(mCellRange)
                    objCell.Style.Alignment = enmAlign
                Next
            End Set
        End Property

        ''' <summary>The editor of the cells of CellRange; Nothing is a plain text cell.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellEditor As Editors.ComboBoxEditor
            Get
                Dim objCombo As Editors.ComboCell = TryCast(GridCell(mCellRange.FirstColumn, mCellRange.FirstRow), Editors.ComboCell)
                If objCombo Is Nothing Then Return Nothing
                Return objCombo.Editor
            End Get
            Set(ByVal value As Editors.ComboBoxEditor)
                mWriting += 1
                Try
                    For Each objCell As DataGridViewCell In New List(Of DataGridViewCell)(RangeCells(mCellRange))
                        Dim objNew As DataGridViewCell
                        If value Is Nothing Then
                            objNew = New DataGridViewTextBoxCell
                        Else
                            objNew = New Editors.ComboCell(value)
                        End If
                        objNew.Style = objCell.Style
                        objNew.Tag = objCell.Tag
                        Dim objValue As Object = objCell.Value
                        Dim objCells As DataGridViewCellCollection = mGrid.Rows(objCell.RowIndex).Cells
                        Dim intColumn As Integer = objCell.ColumnIndex
                        objCells(intColumn) = objNew
                        ' Mono's DataGridView inserts the new cell before the old one: drop the old one.
                        If objCells.Count > mGrid.ColumnCount Then objCells.RemoveAt(intColumn + 1)
                        objNew.Value = objValue
                    Next
                Finally
                    mWriting -= 1
                End Try
            End Set
        End Property

        ''' <summary>Empties the cells of range; modes other than Value also drop their styles.</summary>
        Public Sub Clear(ByVal range As Range, ByVal mode As DataTransferMode)
            mWriting += 1
            Try
                For Each objCell As DataGridViewCell In RangeCells(range)
                    objCell.Value = Nothing
                    If mode <> DataTransferMode.Value Then
                        objCell.Style = New DataGridViewCellStyle
                        objCell.Tag = Nothing
                    End If
                Next
            Finally
                mWriting -= 1
            End Try
        End Sub

        ''' <summary>Draws line on the given sides of range (Outline: around the whole range).</summary>
        Public Sub SetBorder(ByVal range As Range, ByVal line As BorderLine, ByVal borders As Borders)
            For Each objCell As DataGridViewCell In RangeCells(range)
                Dim objBorder As CellBorder = TryCast(objCell.Tag, CellBorder)
                If objBorder Is Nothing Then
                    objBorder = New CellBorder
                    objCell.Tag = objBorder
                End If
                If (borders And Borders.Left) <> 0 AndAlso objCell.ColumnIndex = range.FirstColumn Then objBorder.Left = line
                If (borders And Borders.Right) <> 0 AndAlso objCell.ColumnIndex = range.LastColumn Then objBorder.Right = line
                If (borders And Borders.Top) <> 0 AndAlso objCell.RowIndex = range.FirstRow Then objBorder.Top = line
                If (borders And Borders.Bottom) <> 0 AndAlso objCell.RowIndex = range.LastRow Then objBorder.Bottom = line
            Next
            mGrid.Invalidate()
        End Sub

        Private Class CellBorder
            Friend Left As BorderLine
            Friend Top As BorderLine
            Friend Right As BorderLine
            Friend Bottom As BorderLine
        End Class

        ''' <summary>
        ''' Paints a cell: its text is drawn here, clipped at the cell, because the grid under Mono draws
        ''' no text at all in a row lower than the font's line; then the lines that SetBorder set.
        ''' </summary>
        Private Sub Grid_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
            Dim objBounds As Rectangle = e.CellBounds
            If (e.PaintParts And DataGridViewPaintParts.ContentForeground) <> 0 Then
                Dim strText As String = Convert.ToString(e.FormattedValue, CultureInfo.CurrentCulture)
                If strText <> "" Then
                    Dim blnSelected As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0
                    Using objFormat As New StringFormat(StringFormatFlags.NoWrap)
                        objFormat.LineAlignment = StringAlignment.Center
                        objFormat.Trimming = StringTrimming.EllipsisCharacter
                        Select Case e.CellStyle.Alignment
                            Case DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                                objFormat.Alignment = StringAlignment.Center
                            Case DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                                objFormat.Alignment = StringAlignment.Far
                        End Select
                        Using objBrush As New SolidBrush(If(blnSelected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor))
                            Dim objText As New RectangleF(objBounds.Left + 2, objBounds.Top, objBounds.Width - 4, objBounds.Height - 1)
                            e.Graphics.DrawString(strText, e.CellStyle.Font, objBrush, objText, objFormat)
                        End Using
                    End Using
                End If
            End If
            Dim objBorder As CellBorder = TryCast(mGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag, CellBorder)
            If objBorder IsNot Nothing Then
                DrawLine(e.Graphics, objBorder.Left, objBounds.Left, objBounds.Top, objBounds.Left, objBounds.Bottom - 1)
                DrawLine(e.Graphics, objBorder.Top, objBounds.Left, objBounds.Top, objBounds.Right - 1, objBounds.Top)
                DrawLine(e.Graphics, objBorder.Right, objBounds.Right - 1, objBounds.Top, objBounds.Right - 1, objBounds.Bottom - 1)
                DrawLine(e.Graphics, objBorder.Bottom, objBounds.Left, objBounds.Bottom - 1, objBounds.Right - 1, objBounds.Bottom - 1)
            End If
            e.Handled = True
        End Sub

        Private Shared Sub DrawLine(ByVal g As Graphics, ByVal line As BorderLine, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
            If line Is Nothing Then Return
            Using objPen As New Pen(line.Color)
                g.DrawLine(objPen, x1, y1, x2, y2)
            End Using
        End Sub
#End Region

#Region "Sorting"
        ''' <summary>Sorts the rows (values, styles and tags move with them) by the keys in order.</summary>
        Public Sub Sort(ByVal items As SortItem())
            If items Is Nothing OrElse items.Length = 0 OrElse mGrid.RowCount < 2 Then Return
            If mGrid.IsCurrentCellInEditMode Then mGrid.EndEdit()
            mGrid.Sort(New RowComparer(Me, items))
        End Sub

        Private Class RowComparer
            Implements IComparer

            Private ReadOnly mSheet As Sheet
            Private ReadOnly mItems As SortItem()

            Friend Sub New(ByVal sheet As Sheet, ByVal items As SortItem())
                mSheet = sheet
                mItems = items
            End Sub

            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim objRowX As DataGridViewRow = DirectCast(x, DataGridViewRow)
                Dim objRowY As DataGridViewRow = DirectCast(y, DataGridViewRow)
                For Each objItem As SortItem In mItems
                    Dim strX As String = mSheet.TextOf(objRowX.Cells(objItem.Index)).Trim
                    Dim strY As String = mSheet.TextOf(objRowY.Cells(objItem.Index)).Trim
                    ' Empty cells go last in either order.
                    If (strX = "") <> (strY = "") Then Return If(strX = "", 1, -1)
                    Dim intResult As Integer = CompareText(strX, strY, objItem.CaseSensitive)
                    If intResult <> 0 Then
                        Return If(objItem.Order = SortOrder.Descending, -intResult, intResult)
                    End If
                Next
                ' Rows with equal keys keep their order.
                Return objRowX.Index.CompareTo(objRowY.Index)
            End Function

            ''' <summary>Numbers compare as numbers, other text as text.</summary>
            Private Shared Function CompareText(ByVal strX As String, ByVal strY As String, ByVal blnCaseSensitive As Boolean) As Integer
                Dim decX As Decimal
                Dim decY As Decimal
                If Decimal.TryParse(strX, NumberStyles.Number, CultureInfo.CurrentCulture, decX) AndAlso Decimal.TryParse(strY, NumberStyles.Number, CultureInfo.CurrentCulture, decY) Then
                    Return decX.CompareTo(decY)
                End If
                Return String.Compare(strX, strY, If(blnCaseSensitive, StringComparison.CurrentCulture, StringComparison.CurrentCultureIgnoreCase))
            End Function
        End Class
#End Region

#Region "Editing and the clipboard"
        Public Property EditType As EditType
            Get
                Return mEditType
            End Get
            Set(ByVal value As EditType)
                mEditType = value
                If mGrid.IsCurrentCellInEditMode AndAlso value = EditType.ReadOnly Then mGrid.CancelEdit()
                Select Case value
                    Case EditType.OneClick
                        mGrid.EditMode = DataGridViewEditMode.EditOnEnter
                    Case EditType.ReadOnly
                        mGrid.EditMode = DataGridViewEditMode.EditProgrammatically
                    Case Else
                        mGrid.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                End Select
            End Set
        End Property

        ''' <summary>Whether the text of a cell is selected when its editing starts.</summary>
        Public Property HighlightEditText As Boolean
            Get
                Return mHighlightEditText
            End Get
            Set(ByVal value As Boolean)
                mHighlightEditText = value
            End Set
        End Property

        ''' <summary>Whether Ctrl+C copies the selected cells to the clipboard.</summary>
        Public Property AllowClipboard As Boolean
            Get
                Return mGrid.ClipboardCopyMode <> DataGridViewClipboardCopyMode.Disable
            End Get
            Set(ByVal value As Boolean)
                mGrid.ClipboardCopyMode = If(value, DataGridViewClipboardCopyMode.EnableWithoutHeaderText, DataGridViewClipboardCopyMode.Disable)
            End Set
        End Property

        ''' <summary>What Ctrl+C copies: Value the cell values, the other modes the shown text.</summary>
        Public Property ClipMode As DataTransferMode
            Get
                Return mClipMode
            End Get
            Set(ByVal value As DataTransferMode)
                mClipMode = value
            End Set
        End Property

        ''' <summary>Kept only: this grid clips each text at its own cell.</summary>
        Public Property AllowCellOverflow As Boolean
            Get
                Return mAllowCellOverflow
            End Get
            Set(ByVal value As Boolean)
                mAllowCellOverflow = value
            End Set
        End Property

        ''' <summary>True: the Down key on the last row adds a row (when the sheet can be edited).</summary>
        Public Property AutoExtendLastRow As Boolean
            Get
                Return mAutoExtendLastRow
            End Get
            Set(ByVal value As Boolean)
                mAutoExtendLastRow = value
            End Set
        End Property

        Private Sub Grid_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
            If mEditType = EditType.ReadOnly OrElse CBool(mGrid.Columns(e.ColumnIndex).Tag) Then
                e.Cancel = True
            Else
                mEditStartText = TextOf(GridCell(e.ColumnIndex, e.RowIndex))
            End If
        End Sub

        Private Sub Grid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
            Dim objCombo As Editors.ComboCell = TryCast(mGrid.CurrentCell, Editors.ComboCell)
            If objCombo IsNot Nothing AndAlso TypeOf e.Control Is ComboBox Then
                objCombo.PrepareCombo(DirectCast(e.Control, ComboBox))
            End If
        End Sub

        Private Sub Grid_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If mWriting > 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            ' Leaving a cell's editing without a change is no change.
            If TextOf(GridCell(e.ColumnIndex, e.RowIndex)) = mEditStartText Then Return
            RaiseEvent ValueChanged(Me, New ValueChangedEventArgs(New Position(e.ColumnIndex, e.RowIndex)))
        End Sub
#End Region

#Region "ISupportInitialize"
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
        End Sub
#End Region

        ''' <summary>The DataGridView inside a Sheet: paints only while Redraw is on.</summary>
        Friend Class SheetGrid
            Inherits DataGridView

            Private ReadOnly mSheet As Sheet

            Friend Sub New(ByVal sheet As Sheet)
                mSheet = sheet
            End Sub

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                If mSheet.Redraw Then MyBase.OnPaint(e)
            End Sub

            Public Overrides Function BeginEdit(ByVal selectAll As Boolean) As Boolean
                Return MyBase.BeginEdit(selectAll AndAlso mSheet.HighlightEditText)
            End Function

            Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
                If e.KeyCode = Keys.Down AndAlso mSheet.AutoExtendLastRow AndAlso mSheet.EditType <> EditType.ReadOnly _
                        AndAlso RowCount > 0 AndAlso CurrentCellAddress.Y = RowCount - 1 Then
                    mSheet.MaxRows += 1
                End If
                Return MyBase.ProcessDataGridViewKey(e)
            End Function

            Public Overrides Function GetClipboardContent() As DataObject
                If mSheet.ClipMode <> DataTransferMode.Value Then Return MyBase.GetClipboardContent()
                If ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable OrElse SelectedCells.Count = 0 Then Return Nothing
                Dim intTop As Integer = Integer.MaxValue, intBottom As Integer = -1
                Dim intLeft As Integer = Integer.MaxValue, intRight As Integer = -1
                For Each objCell As DataGridViewCell In SelectedCells
                    intTop = Math.Min(intTop, objCell.RowIndex)
                    intBottom = Math.Max(intBottom, objCell.RowIndex)
                    intLeft = Math.Min(intLeft, objCell.ColumnIndex)
                    intRight = Math.Max(intRight, objCell.ColumnIndex)
                Next
                Dim objText As New System.Text.StringBuilder
                For intRow As Integer = intTop To intBottom
                    For intColumn As Integer = intLeft To intRight
                        If intColumn > intLeft Then objText.Append(vbTab)
                        Dim objCell As DataGridViewCell = Rows(intRow).Cells(intColumn)
                        If objCell.Selected AndAlso objCell.Value IsNot Nothing AndAlso Not IsDBNull(objCell.Value) Then
                            objText.Append(Convert.ToString(objCell.Value, CultureInfo.CurrentCulture))
                        End If
                    Next
                    objText.Append(vbCrLf)
                Next
                Return New DataObject(DataFormats.UnicodeText, objText.ToString)
            End Function
        End Class

    End Class

End Namespace
