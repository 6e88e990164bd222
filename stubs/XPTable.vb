' Stand-in for the third-party XPTable control library (XPTable.Models.Table and its models, the
' grid of the shopping cart window). No package registry serves it. Written from the callers in
' frm.Cart.designer.vb and frm.Cart.vb: it has the types and members they use. The Table paints a
' header (through its GradientHeaderRenderer) and one line per row, images in image columns and
' text in the others, and scrolls when the rows do not fit. A click raises CellClick with the
' cell's row and column. The edit starts as the designer asks, on the custom key: F5 on the last
' clicked cell, in an Editable column, puts a TextBox over the cell; Enter or leaving the box ends
' the edit and raises EditingStopped, and unless the handler sets Cancel the box's text goes into
' the cell.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D

Namespace Global.XPTable.Models

    ''' <summary>A list that reports each change, so the Table can repaint.</summary>
    Friend Class ModelList(Of T)
        Inherits Collection(Of T)

        Friend Changed As Action
        Friend Added As Action(Of T)

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            If Added IsNot Nothing Then Added(item)
            If Changed IsNot Nothing Then Changed()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            MyBase.SetItem(index, item)
            If Added IsNot Nothing Then Added(item)
            If Changed IsNot Nothing Then Changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            If Changed IsNot Nothing Then Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Changed IsNot Nothing Then Changed()
        End Sub
    End Class

    Public Enum ColumnAlignment
        Left
        Right
    End Enum

    Public MustInherit Class Column
        Friend ReadOnly Text As String
        Friend ReadOnly Width As Integer
        Public Property Editable As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Alignment As ColumnAlignment = ColumnAlignment.Left
        Public Property ToolTipText As String

        Protected Sub New(ByVal text As String, ByVal width As Integer)
            Me.Text = text
            Me.Width = width
        End Sub
    End Class

    Public Class TextColumn
        Inherits Column

        Public Sub New(ByVal text As String, ByVal width As Integer)
            MyBase.New(text, width)
        End Sub
    End Class

    Public Class ImageColumn
        Inherits Column

        Public Property DrawText As Boolean = True

        Public Sub New(ByVal text As String, ByVal width As Integer)
            MyBase.New(text, width)
        End Sub
    End Class

    Public Class ColumnModel
        Friend ReadOnly Columns As New List(Of Column)

        Public Sub New()
        End Sub

        Public Sub New(ByVal columns As Column())
            Me.Columns.AddRange(columns)
        End Sub
    End Class

    Public Class Cell
        Public Property Text As String
        Friend ReadOnly Image As Image

        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub

        Public Sub New(ByVal text As String, ByVal image As Image)
            Me.Text = text
            Me.Image = image
        End Sub
    End Class

    Public Class Row
        Friend ReadOnly mCells As New ModelList(Of Cell)

        Public ReadOnly Property Cells() As Collection(Of Cell)
            Get
                Return mCells
            End Get
        End Property
    End Class

    Public Class TableModel
        Friend Table As Table
        Private ReadOnly mRows As New ModelList(Of Row)
        Private mRowHeight As Integer = 20

        Public Sub New()
            mRows.Changed = AddressOf Notify
            mRows.Added = Sub(r As Row) r.mCells.Changed = AddressOf Notify
        End Sub

        Private Sub Notify()
            If Table IsNot Nothing Then Table.ModelChanged()
        End Sub

        Public ReadOnly Property Rows() As Collection(Of Row)
            Get
                Return mRows
            End Get
        End Property

        Public Property RowHeight() As Integer
            Get
                Return mRowHeight
            End Get
            Set(ByVal value As Integer)
                mRowHeight = value
                Notify()
            End Set
        End Property
    End Class

    Public Class Table
        Inherits UserControl
        Implements ISupportInitialize

        Private Const HeaderHeight As Integer = 20
        Private mColumnModel As ColumnModel
        Private mTableModel As TableModel
        Private mUpdating As Integer
        Private mFocusRow As Integer = -1
        Private mFocusColumn As Integer = -1
        Private mEditor As XPTable.Editors.TextCellEditor
        Private mEditRow As Integer
        Private mEditColumn As Integer
        Private ReadOnly mTip As New ToolTip()
        Private mTipColumn As Integer = -1

        ''' <summary>
        ''' AllowSelection, ColumnResizing and HideSelection are only stored, and nothing in this
        ''' stub reads them. No row is ever shown as selected and column edges cannot be dragged,
        ''' whereas the XPTable library uses these settings to let rows be selected and columns be
        ''' resized.
        ''' </summary>
        Public Property AllowSelection As Boolean
        Public Property ColumnResizing As Boolean
        Public Property HideSelection As Boolean
        Public Property EditStartAction As XPTable.Editors.EditStartAction
        Public Property HeaderRenderer As XPTable.Renderers.GradientHeaderRenderer

        Public Event CellClick(ByVal sender As Object, ByVal e As XPTable.Events.CellMouseEventArgs)
        Public Event EditingStopped(ByVal sender As Object, ByVal e As XPTable.Events.CellEditEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.Selectable Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
            BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            AutoScroll = True
        End Sub

        Public Property ColumnModel() As ColumnModel
            Get
                Return mColumnModel
            End Get
            Set(ByVal value As ColumnModel)
                mColumnModel = value
                ModelChanged()
            End Set
        End Property

        Public Property TableModel() As TableModel
            Get
                Return mTableModel
            End Get
            Set(ByVal value As TableModel)
                mTableModel = value
                If value IsNot Nothing Then value.Table = Me
                ModelChanged()
            End Set
        End Property

        Public Sub BeginUpdate()
            mUpdating += 1
        End Sub

        Public Sub EndUpdate()
            If mUpdating > 0 Then mUpdating -= 1
            ModelChanged()
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Friend Sub ModelChanged()
            If mUpdating > 0 Then Exit Sub
            AutoScrollMinSize = New Size(ColumnLeft(ColumnCount()), HeaderHeight + RowCount() * RowHeight())
            Invalidate()
        End Sub

        Private Function ColumnCount() As Integer
            Return If(mColumnModel Is Nothing, 0, mColumnModel.Columns.Count)
        End Function

        Private Function RowCount() As Integer
            Return If(mTableModel Is Nothing, 0, mTableModel.Rows.Count)
        End Function

        Private Function RowHeight() As Integer
            Return If(mTableModel Is Nothing, 20, mTableModel.RowHeight)
        End Function

        ' Left edge of a column in table coordinates; hidden columns take no room.
        Private Function ColumnLeft(ByVal index As Integer) As Integer
            Dim x As Integer = 0
            For i As Integer = 0 To index - 1
                If mColumnModel.Columns(i).Visible Then x += mColumnModel.Columns(i).Width
            Next
            Return x
        End Function

        Private Function CellBounds(ByVal row As Integer, ByVal col As Integer) As Rectangle
            Return New Rectangle(ColumnLeft(col) + AutoScrollPosition.X, HeaderHeight + row * RowHeight() + AutoScrollPosition.Y, _
                                 mColumnModel.Columns(col).Width, RowHeight())
        End Function

        Private Function ColumnAt(ByVal x As Integer) As Integer
            For c As Integer = 0 To ColumnCount() - 1
                Dim r As Rectangle = CellBounds(0, c)
                If mColumnModel.Columns(c).Visible AndAlso x >= r.Left AndAlso x < r.Right Then Return c
            Next
            Return -1
        End Function

        Private Function RowAt(ByVal y As Integer) As Integer
            Dim r As Integer = CInt(Math.Floor((y - AutoScrollPosition.Y - HeaderHeight) / RowHeight()))
            Return If(y - AutoScrollPosition.Y < HeaderHeight OrElse r >= RowCount(), -1, r)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mColumnModel Is Nothing Then Exit Sub
            Dim g As Graphics = e.Graphics
            Using grid As New Pen(Color.Gainsboro), fore As New SolidBrush(ForeColor), f As New StringFormat()
                f.LineAlignment = StringAlignment.Center
                f.FormatFlags = StringFormatFlags.NoWrap
                f.Trimming = StringTrimming.EllipsisCharacter
                For c As Integer = 0 To ColumnCount() - 1
                    Dim col As Column = mColumnModel.Columns(c)
                    If Not col.Visible Then Continue For
                    Dim head As New Rectangle(CellBounds(0, c).X, AutoScrollPosition.Y, col.Width, HeaderHeight)
                    If HeaderRenderer IsNot Nothing Then
                        HeaderRenderer.Paint(g, head, col.Text, Font, ForeColor)
                    Else
                        g.FillRectangle(SystemBrushes.Control, head)
                        g.DrawString(col.Text, Font, fore, head, f)
                    End If
                    f.Alignment = If(col.Alignment = ColumnAlignment.Right, StringAlignment.Far, StringAlignment.Near)
                    For r As Integer = 0 To RowCount() - 1
                        Dim cellRect As Rectangle = CellBounds(r, c)
                        Dim cells As Collection(Of Cell) = mTableModel.Rows(r).Cells
                        If c < cells.Count Then
                            Dim cell As Cell = cells(c)
                            Dim img As ImageColumn = TryCast(col, ImageColumn)
                            If img IsNot Nothing AndAlso cell.Image IsNot Nothing Then
                                g.DrawImage(cell.Image, cellRect.X + (cellRect.Width - cell.Image.Width) \ 2, _
                                            cellRect.Y + (cellRect.Height - cell.Image.Height) \ 2, cell.Image.Width, cell.Image.Height)
                            End If
                            If img Is Nothing OrElse img.DrawText Then g.DrawString(cell.Text, Font, fore, Rectangle.Inflate(cellRect, -3, 0), f)
                        End If
                        g.DrawLine(grid, cellRect.Left, cellRect.Bottom - 1, cellRect.Right, cellRect.Bottom - 1)
                        g.DrawLine(grid, cellRect.Right - 1, cellRect.Top, cellRect.Right - 1, cellRect.Bottom)
                    Next
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Focus()
            mFocusRow = RowAt(e.Y)
            mFocusColumn = ColumnAt(e.X)
            If mFocusRow >= 0 AndAlso mFocusColumn >= 0 Then
                RaiseEvent CellClick(Me, New XPTable.Events.CellMouseEventArgs(mFocusRow, mFocusColumn))
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim c As Integer = ColumnAt(e.X)
            If c <> mTipColumn Then
                mTipColumn = c
                mTip.SetToolTip(Me, If(c >= 0, mColumnModel.Columns(c).ToolTipText, Nothing))
            End If
        End Sub

        ' EditStartAction.CustomKey: F5 edits the cell that was clicked last.
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.F5 AndAlso mEditor Is Nothing AndAlso mFocusRow >= 0 AndAlso mFocusRow < RowCount() _
               AndAlso mFocusColumn >= 0 AndAlso mFocusColumn < ColumnCount() _
               AndAlso mFocusColumn < mTableModel.Rows(mFocusRow).Cells.Count _
               AndAlso mColumnModel.Columns(mFocusColumn).Editable Then
                mEditRow = mFocusRow
                mEditColumn = mFocusColumn
                mEditor = New XPTable.Editors.TextCellEditor()
                Dim box As TextBox = mEditor.TextBox
                box.Bounds = CellBounds(mEditRow, mEditColumn)
                box.Text = mTableModel.Rows(mEditRow).Cells(mEditColumn).Text
                AddHandler box.KeyDown, AddressOf Editor_KeyDown
                AddHandler box.Leave, AddressOf Editor_Leave
                Controls.Add(box)
                box.Focus()
                box.SelectAll()
                e.Handled = True
            End If
        End Sub

        Private Sub Editor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                StopEditing()
                Focus()
            End If
        End Sub

        Private Sub Editor_Leave(ByVal sender As Object, ByVal e As EventArgs)
            StopEditing()
        End Sub

        ' The editor is let go before the event, so a message box that the handler shows (and that
        ' takes the focus from the box) does not end the same edit twice.
        Private Sub StopEditing()
            Dim ed As XPTable.Editors.TextCellEditor = mEditor
            If ed Is Nothing Then Exit Sub
            mEditor = Nothing
            Dim args As New XPTable.Events.CellEditEventArgs(mEditRow, mEditColumn, ed)
            RaiseEvent EditingStopped(Me, args)
            If Not args.Cancel AndAlso mEditRow < RowCount() AndAlso mEditColumn < mTableModel.Rows(mEditRow).Cells.Count Then
                mTableModel.Rows(mEditRow).Cells(mEditColumn).Text = ed.TextBox.Text
            End If
            RemoveHandler ed.TextBox.Leave, AddressOf Editor_Leave
            Controls.Remove(ed.TextBox)
            ed.TextBox.Dispose()
            Invalidate()
        End Sub
    End Class

End Namespace

Namespace Global.XPTable.Renderers

    ''' <summary>Paints a column header with a light vertical gradient and the column's text.</summary>
    Public Class GradientHeaderRenderer
        Friend Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal text As String, ByVal font As Font, ByVal fore As Color)
            Using b As New LinearGradientBrush(bounds, Color.White, Color.FromArgb(214, 210, 194), LinearGradientMode.Vertical), _
                  edge As New Pen(Color.FromArgb(172, 168, 153)), tb As New SolidBrush(fore), f As New StringFormat()
                g.FillRectangle(b, bounds)
                g.DrawLine(edge, bounds.Left, bounds.Bottom - 1, bounds.Right, bounds.Bottom - 1)
                g.DrawLine(edge, bounds.Right - 1, bounds.Top + 3, bounds.Right - 1, bounds.Bottom - 4)
                f.LineAlignment = StringAlignment.Center
                f.FormatFlags = StringFormatFlags.NoWrap
                f.Trimming = StringTrimming.EllipsisCharacter
                g.DrawString(text, font, tb, New Rectangle(bounds.X + 3, bounds.Y, bounds.Width - 3, bounds.Height), f)
            End Using
        End Sub
    End Class

End Namespace

Namespace Global.XPTable.Editors

    ''' <summary>
    ''' Only CustomKey exists here, and OnKeyDown fixes the key at F5. The XPTable library also lets
    ''' an edit start on a single or double click.
    ''' </summary>
    Public Enum EditStartAction
        CustomKey
    End Enum

    ''' <summary>The box in which a cell's text is edited.</summary>
    Public Class TextCellEditor
        Public ReadOnly Property TextBox As New TextBox With {.BorderStyle = BorderStyle.FixedSingle}
    End Class

End Namespace

Namespace Global.XPTable.Events

    Public Class CellMouseEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Public Sub New(ByVal row As Integer, ByVal column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub
    End Class

    Public Class CellEditEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Editor As XPTable.Editors.TextCellEditor
        Public Property Cancel As Boolean

        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal editor As XPTable.Editors.TextCellEditor)
            Me.Row = row
            Me.Column = column
            Me.Editor = editor
        End Sub
    End Class

End Namespace
