' Stand-in for the FarPoint Spread ActiveX grid (AxFPSpread.AxvaSpread, its event arguments, the
' FPSpread enums and AxvaSpreadArray), which can't be had here: a WinForms control on DataGridView
' with the members the program calls. Cells are addressed 1-based as (col, row); Row and Col choose
' the cell that Text, BackColor, Lock, CellTag, RowHidden and ColHidden act on. The designers'
' saved layout (OcxState) is missing, so a sheet starts blank at DefaultRows x DefaultCols but for
' the heading cells that the forms' resources hold, and grows to any cell the code addresses.
' PrintSheet prints the shown cells to the default printer.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace FPSpread
    Public Enum PrintOrientationConstants
        PrintOrientationDefault = 0
        PrintOrientationPortrait = 1
        PrintOrientationLandscape = 2
    End Enum
End Namespace

Namespace AxvaSpreadArray
    ''' <summary>The designers create it and set nothing on it; it holds no data.</summary>
    Public Class AxvaSpreadArray
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace AxFPSpread
    Public Class _DSpreadEvents_KeyDownEvent
        Public keyCode As Short
        Public shift As Short
        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode
            Me.shift = shift
        End Sub
    End Class

    Public Class _DSpreadEvents_KeyUpEvent
        Public keyCode As Short
        Public shift As Short
        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode
            Me.shift = shift
        End Sub
    End Class

    Public Class _DSpreadEvents_ClickEvent
        Public col As Integer
        Public row As Integer
        Public Sub New(ByVal col As Integer, ByVal row As Integer)
            Me.col = col
            Me.row = row
        End Sub
    End Class

    Public Class _DSpreadEvents_MouseDownEvent
        Public button As Short
        Public shift As Short
        Public x As Single
        Public y As Single
        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Single, ByVal y As Single)
            Me.button = button
            Me.shift = shift
            Me.x = x
            Me.y = y
        End Sub
    End Class

    Public Class _DSpreadEvents_EditChangeEvent
        Public col As Integer
        Public row As Integer
        Public Sub New(ByVal col As Integer, ByVal row As Integer)
            Me.col = col
            Me.row = row
        End Sub
    End Class

    Public Class _DSpreadEvents_ChangeEvent
        Public col As Integer
        Public row As Integer
        Public Sub New(ByVal col As Integer, ByVal row As Integer)
            Me.col = col
            Me.row = row
        End Sub
    End Class

    Public Class _DSpreadEvents_AdvanceEvent
        Public advanceNext As Boolean
        Public Sub New(ByVal advanceNext As Boolean)
            Me.advanceNext = advanceNext
        End Sub
    End Class

    Public Class AxvaSpread
        Inherits DataGridView
        Implements ISupportInitialize

        Public Const DefaultRows As Integer = 60
        Public Const DefaultCols As Integer = 24

        Public Event KeyDownEvent(ByVal sender As Object, ByVal e As _DSpreadEvents_KeyDownEvent)
        Public Event KeyUpEvent(ByVal sender As Object, ByVal e As _DSpreadEvents_KeyUpEvent)
        Public Event ClickEvent(ByVal sender As Object, ByVal e As _DSpreadEvents_ClickEvent)
        Public Event MouseDownEvent(ByVal sender As Object, ByVal e As _DSpreadEvents_MouseDownEvent)
        Public Event EditChange(ByVal sender As Object, ByVal e As _DSpreadEvents_EditChangeEvent)
        Public Event Change(ByVal sender As Object, ByVal e As _DSpreadEvents_ChangeEvent)
        Public Event Advance(ByVal sender As Object, ByVal e As _DSpreadEvents_AdvanceEvent)

        Private m_Row As Integer = 1
        Private m_Col As Integer = 1
        Private m_EditText As String
        Private m_PrintRow As Integer

        Public Property OcxState As AxHost.State
        Public Property PrintOrientation As FPSpread.PrintOrientationConstants
        ''' <summary>Print margins in twips.</summary>
        Public Property PrintMarginTop As Integer
        Public Property PrintMarginLeft As Integer

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            SelectionMode = DataGridViewSelectionMode.CellSelect
            DefaultCellStyle.BackColor = Color.White
            RowHeadersWidth = 46
            Grow(DefaultCols, DefaultRows)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' The designer's initialisation ends: the heading cells of the saved layout, the form's
        ''' text resource "&lt;grid name&gt;.Layout" with a "col,row,text" line a cell, are written and locked.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim form As Form = FindForm()
            If form Is Nothing Then Return
            Dim layout As String = New ComponentResourceManager(form.GetType()).GetString(Name & ".Layout")
            If layout Is Nothing Then Return
            For Each line As String In layout.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Dim parts As String() = line.Trim().Split(New Char() {","c}, 3)
                SetText(CInt(parts(0)), CInt(parts(1)), parts(2))
                Cell(CInt(parts(0)), CInt(parts(1))).ReadOnly = True
            Next
        End Sub

        Private Sub Grow(ByVal col As Integer, ByVal row As Integer)
            While ColumnCount < col
                Dim column As New DataGridViewTextBoxColumn With {.SortMode = DataGridViewColumnSortMode.NotSortable, .Width = 64}
                Columns.Add(column)
                column.HeaderText = ColumnLetters(ColumnCount)
            End While
            If RowCount < row Then Rows.Add(row - RowCount)
        End Sub

        Private Shared Function ColumnLetters(ByVal n As Integer) As String
            Dim letters As String = ""
            While n > 0
                letters = Chr(65 + (n - 1) Mod 26) & letters
                n = (n - 1) \ 26
            End While
            Return letters
        End Function

        ''' <summary>Row 0 and column 0 are the sheet's headings: what is written there is not kept.</summary>
        Private Function Cell(ByVal col As Integer, ByVal row As Integer) As DataGridViewCell
            If col < 1 OrElse row < 1 Then Return New DataGridViewTextBoxCell
            Grow(col, row)
            Return Rows(row - 1).Cells(col - 1)
        End Function

        Private Function CellText(ByVal col As Integer, ByVal row As Integer) As String
            If col < 1 OrElse row < 1 OrElse col > ColumnCount OrElse row > RowCount Then Return ""
            Return Convert.ToString(Rows(row - 1).Cells(col - 1).Value)
        End Function

        Public Sub SetText(ByVal col As Integer, ByVal row As Integer, ByVal value As Object)
            Cell(col, row).Value = Convert.ToString(value)
        End Sub

        ''' <summary>Sets var to the cell's text and returns True; an empty cell leaves var as it is and returns False.</summary>
        Public Function GetText(ByVal col As Integer, ByVal row As Integer, ByRef var As Object) As Boolean
            Dim text As String = CellText(col, row)
            If text = "" Then Return False
            var = text
            Return True
        End Function

        Public Sub SetInteger(ByVal col As Integer, ByVal row As Integer, ByVal value As Integer)
            SetText(col, row, value)
        End Sub

        ''' <summary>Sets value to the cell's whole number, 0 where there is none, and says whether there was one.</summary>
        Public Function GetInteger(ByVal col As Integer, ByVal row As Integer, ByRef value As Integer) As Boolean
            Dim number As Integer
            Dim found As Boolean = Integer.TryParse(CellText(col, row).Trim(), number)
            value = number
            Return found
        End Function

        ''' <summary>
        ''' dataOnly is ignored and only values are cleared, so colours, locks and tags stay. Spread
        ''' clears the formatting as well when DataOnly is False.
        ''' </summary>
        Public Sub ClearRange(ByVal col As Integer, ByVal row As Integer, ByVal col2 As Integer, ByVal row2 As Integer, ByVal dataOnly As Boolean)
            For r As Integer = Math.Max(row, 1) To Math.Min(row2, RowCount)
                For c As Integer = Math.Max(col, 1) To Math.Min(col2, ColumnCount)
                    Rows(r - 1).Cells(c - 1).Value = Nothing
                Next
            Next
        End Sub

        Public Sub SetActiveCell(ByVal col As Integer, ByVal row As Integer)
            CurrentCell = Cell(col, row)
        End Sub

        Public ReadOnly Property ActiveRow As Integer
            Get
                Return If(CurrentCell Is Nothing, 0, CurrentCell.RowIndex + 1)
            End Get
        End Property

        Public ReadOnly Property ActiveCol As Integer
            Get
                Return If(CurrentCell Is Nothing, 0, CurrentCell.ColumnIndex + 1)
            End Get
        End Property

        Public Property MaxRows As Integer
            Get
                Return RowCount
            End Get
            Set(ByVal value As Integer)
                RowCount = value
            End Set
        End Property

        Public Property Row As Integer
            Get
                Return m_Row
            End Get
            Set(ByVal value As Integer)
                m_Row = value
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return m_Col
            End Get
            Set(ByVal value As Integer)
                m_Col = value
            End Set
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Shadows Property Text As String
            Get
                Return CellText(m_Col, m_Row)
            End Get
            Set(ByVal value As String)
                SetText(m_Col, m_Row, value)
            End Set
        End Property

        ''' <summary>The colour of the cell at Row and Col.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Shadows Property BackColor As Color
            Get
                Dim color As Color = Cell(m_Col, m_Row).Style.BackColor
                Return If(color.IsEmpty, Drawing.Color.White, color)
            End Get
            Set(ByVal value As Color)
                Dim target As DataGridViewCell = Cell(m_Col, m_Row)
                target.Style.BackColor = value
                ' Mono repaints no cell for a change of its style.
                If target.DataGridView Is Me Then InvalidateCell(target)
            End Set
        End Property

        Public Property Lock As Boolean
            Get
                Return Cell(m_Col, m_Row).ReadOnly
            End Get
            Set(ByVal value As Boolean)
                Cell(m_Col, m_Row).ReadOnly = value
            End Set
        End Property

        Public Property CellTag As String
            Get
                Return Convert.ToString(Cell(m_Col, m_Row).Tag)
            End Get
            Set(ByVal value As String)
                Cell(m_Col, m_Row).Tag = value
            End Set
        End Property

        ''' <summary>The border drawn round the cell at Row and Col.</summary>
        Public Property CellBorderColor As Color
            Get
                Dim color As Object = Cell(m_Col, m_Row).Style.Tag
                Return If(color Is Nothing, Drawing.Color.Empty, DirectCast(color, Color))
            End Get
            Set(ByVal value As Color)
                Cell(m_Col, m_Row).Style.Tag = value
            End Set
        End Property

        Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf e.CellStyle.Tag Is Color Then Return
            e.Paint(e.CellBounds, DataGridViewPaintParts.All)
            Using pen As New Pen(DirectCast(e.CellStyle.Tag, Color))
                e.Graphics.DrawRectangle(pen, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 1, e.CellBounds.Height - 1)
            End Using
            e.Handled = True
        End Sub

        Public Property RowHidden As Boolean
            Get
                Return m_Row >= 1 AndAlso Not Cell(1, m_Row).OwningRow.Visible
            End Get
            Set(ByVal value As Boolean)
                If m_Row < 1 Then Return
                Dim gridRow As DataGridViewRow = Cell(1, m_Row).OwningRow
                If value AndAlso CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = gridRow.Index Then CurrentCell = Nothing
                gridRow.Visible = Not value
            End Set
        End Property

        Public Property ColHidden As Boolean
            Get
                Return m_Col >= 1 AndAlso Not Cell(m_Col, 1).OwningColumn.Visible
            End Get
            Set(ByVal value As Boolean)
                If m_Col < 1 Then Return
                Dim column As DataGridViewColumn = Cell(m_Col, 1).OwningColumn
                If value AndAlso CurrentCell IsNot Nothing AndAlso CurrentCell.ColumnIndex = column.Index Then CurrentCell = Nothing
                column.Visible = Not value
            End Set
        End Property

        Public Property RowHeight(ByVal row As Integer) As Double
            Get
                Return If(row < 1, ColumnHeadersHeight, Cell(1, row).OwningRow.Height)
            End Get
            Set(ByVal value As Double)
                If row >= 1 Then Cell(1, row).OwningRow.Height = CInt(value)
            End Set
        End Property

        ' The user's typing, clicks and Enter reach the program as the grid's own events.
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            EditorKeyDown(Me, e)
        End Sub

        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            EditorKeyUp(Me, e)
        End Sub

        Protected Overrides Sub OnEditingControlShowing(ByVal e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            RemoveHandler e.Control.KeyDown, AddressOf EditorKeyDown
            RemoveHandler e.Control.KeyUp, AddressOf EditorKeyUp
            RemoveHandler e.Control.TextChanged, AddressOf EditorTextChanged
            AddHandler e.Control.KeyDown, AddressOf EditorKeyDown
            AddHandler e.Control.KeyUp, AddressOf EditorKeyUp
            AddHandler e.Control.TextChanged, AddressOf EditorTextChanged
        End Sub

        ''' <summary>A key in the grid or in the cell being edited.</summary>
        Private Sub EditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            RaiseEvent KeyDownEvent(Me, New _DSpreadEvents_KeyDownEvent(CShort(e.KeyCode), CShort(CInt(e.Modifiers) >> 16)))
        End Sub

        Private Sub EditorKeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
            RaiseEvent KeyUpEvent(Me, New _DSpreadEvents_KeyUpEvent(CShort(e.KeyCode), CShort(CInt(e.Modifiers) >> 16)))
        End Sub

        Private Sub EditorTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If IsCurrentCellInEditMode Then RaiseEvent EditChange(Me, New _DSpreadEvents_EditChangeEvent(CurrentCell.ColumnIndex + 1, CurrentCell.RowIndex + 1))
        End Sub

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            MyBase.OnCellBeginEdit(e)
            m_EditText = CellText(e.ColumnIndex + 1, e.RowIndex + 1)
        End Sub

        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            If CellText(e.ColumnIndex + 1, e.RowIndex + 1) <> m_EditText Then RaiseEvent Change(Me, New _DSpreadEvents_ChangeEvent(e.ColumnIndex + 1, e.RowIndex + 1))
        End Sub

        Protected Overrides Sub OnCellMouseDown(ByVal e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseDown(e)
            Dim button As Short = CShort(If(e.Button = MouseButtons.Right, 2, If(e.Button = MouseButtons.Middle, 4, 1)))
            ' The shift argument is always 0 here, whereas Spread reports the Shift, Ctrl and Alt
            ' keys held during the press.
            RaiseEvent MouseDownEvent(Me, New _DSpreadEvents_MouseDownEvent(button, 0, e.X, e.Y))
        End Sub

        Protected Overrides Sub OnCellClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            RaiseEvent ClickEvent(Me, New _DSpreadEvents_ClickEvent(e.ColumnIndex + 1, e.RowIndex + 1))
        End Sub

        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If keyData = Keys.Enter AndAlso CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = RowCount - 1 Then
                RaiseEvent Advance(Me, New _DSpreadEvents_AdvanceEvent(True))
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        ''' <summary>Prints the shown rows and columns to the default printer, a page at a time.</summary>
        Public Sub PrintSheet(Optional ByVal flags As Object = Nothing)
            EndEdit()
            Using document As New PrintDocument
                document.DocumentName = If(FindForm() Is Nothing, Name, FindForm().Text)
                ' PrintOrientationDefault prints portrait here, whereas Spread leaves the
                ' printer's own orientation in place for it.
                document.DefaultPageSettings.Landscape = (PrintOrientation = FPSpread.PrintOrientationConstants.PrintOrientationLandscape)
                document.DefaultPageSettings.Margins = New Margins(CInt(PrintMarginLeft / 14.4) + 20, 20, CInt(PrintMarginTop / 14.4) + 20, 20)
                m_PrintRow = 0
                AddHandler document.PrintPage, AddressOf PrintPage
                document.Print()
            End Using
        End Sub

        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim bounds As Rectangle = e.MarginBounds
            Dim y As Single = bounds.Top
            Dim lineHeight As Single = Font.GetHeight(e.Graphics) + 4
            ' Mono places printed text in points whatever the page unit: the page is drawn in points,
            ' scaled to hundredths of an inch; the scale leaves the text at the grid's font size.
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
            While m_PrintRow < RowCount AndAlso y + lineHeight <= bounds.Bottom
                Dim gridRow As DataGridViewRow = Rows(m_PrintRow)
                m_PrintRow += 1
                If Not gridRow.Visible Then Continue While
                ' As on screen, a cell's text runs on over the empty cells to its right.
                Dim shown As List(Of DataGridViewColumn) = Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
                Dim x As Single = bounds.Left
                For i As Integer = 0 To shown.Count - 1
                    If x >= bounds.Right Then Exit For
                    Dim box As New RectangleF(x, y, Math.Min(shown(i).Width, bounds.Right - x), lineHeight)
                    Dim color As Color = gridRow.Cells(shown(i).Index).Style.BackColor
                    If Not color.IsEmpty AndAlso color <> Drawing.Color.White Then
                        Using brush As New SolidBrush(color)
                            e.Graphics.FillRectangle(brush, box)
                        End Using
                    End If
                    e.Graphics.DrawRectangle(Pens.Gray, box.X, box.Y, box.Width, box.Height)
                    x += shown(i).Width
                Next
                x = bounds.Left
                For i As Integer = 0 To shown.Count - 1
                    Dim text As String = Convert.ToString(gridRow.Cells(shown(i).Index).Value)
                    Dim width As Single = shown(i).Width
                    For j As Integer = i + 1 To shown.Count - 1
                        If Convert.ToString(gridRow.Cells(shown(j).Index).Value) <> "" Then Exit For
                        width += shown(j).Width
                    Next
                    ' Drawn at a point, cut to the room it has: Mono's printing drops text laid out in a low rectangle.
                    width = Math.Min(width, bounds.Right - x)
                    While text <> "" AndAlso e.Graphics.MeasureString(text, Font).Width > width
                        text = text.Substring(0, text.Length - 1)
                    End While
                    If text <> "" Then e.Graphics.DrawString(text, Font, Brushes.Black, x, y + 2)
                    x += shown(i).Width
                Next
                y += lineHeight
            End While
            e.HasMorePages = m_PrintRow < RowCount
        End Sub
    End Class
End Namespace
