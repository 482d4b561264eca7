' Stand-in for the commercial FlexCell grid control, which no package registry serves. Written from
' the calls in LogAnalysisTools (Form1.vb, Form1.Designer.vb), with only the members they use,
' on a DataGridView. Row 0 is the header row and column 0 the row-number column, so grid cell
' (r, c) with r, c >= 1 is cell (r - 1, c - 1) of the DataGridView.

Public Enum AlignmentEnum
    LeftMiddle
    CenterMiddle
End Enum

Public Enum CellTypeEnum
    TextBox
End Enum

Public Enum SelectionModeEnum
    Free
    ByRow
End Enum

Public Class Grid
    Inherits UserControl

    Public Class RowColChangeEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Raised when the user moves to another cell, not when the grid itself changes.
    ''' </summary>
    Public Event RowColChange(ByVal Sender As Object, ByVal e As RowColChangeEventArgs)

    Public Property CheckedImage As Image
    Public Property UncheckedImage As Image
    Public Property ShowResizeTip As Boolean

    Private WithEvents View As New GridView(Me)
    Private RowTotal As Integer = 1
    Private Extend As Boolean
    Private Numbered As Boolean
    Private Redraw As Boolean = True
    Private Quiet As Boolean

    Public Sub New()
        View.Dock = DockStyle.Fill
        View.AllowUserToAddRows = False
        View.RowHeadersWidth = 60
        Controls.Add(View)
    End Sub

    ''' <summary>
    ''' Row count, header row included. Rows set before any column exists are made with the columns.
    ''' </summary>
    Public Property Rows As Integer
        Get
            Return RowTotal
        End Get
        Set(value As Integer)
            RowTotal = value
            Shape(View.ColumnCount)
        End Set
    End Property

    ''' <summary>
    ''' Column count, row-number column included.
    ''' </summary>
    Public Property Cols As Integer
        Get
            Return View.ColumnCount + 1
        End Get
        Set(value As Integer)
            Shape(value - 1)
        End Set
    End Property

    Private Sub Shape(ByVal columns As Integer)
        Quiet = True
        View.ColumnCount = columns
        If columns > 0 Then View.RowCount = RowTotal - 1
        View.CurrentCell = Nothing
        For Each c As DataGridViewColumn In View.Columns
            c.SortMode = DataGridViewColumnSortMode.NotSortable
            c.AutoSizeMode = If(Extend AndAlso c.Index = columns - 1, DataGridViewAutoSizeColumnMode.Fill, DataGridViewAutoSizeColumnMode.NotSet)
        Next
        Quiet = False
    End Sub

    Public Function Cell(ByVal row As Integer, ByVal col As Integer) As Cell
        Return New Cell(View, row, col)
    End Function

    Public Function Column(ByVal col As Integer) As Column
        Return New Column(View.Columns(col - 1))
    End Function

    ''' <summary>
    ''' The selected cell, or cell (0, 0) while none is selected.
    ''' </summary>
    Public ReadOnly Property ActiveCell As Cell
        Get
            If View.CurrentCell Is Nothing Then Return New Cell(View, 0, 0)
            Return New Cell(View, View.CurrentCell.RowIndex + 1, View.CurrentCell.ColumnIndex + 1)
        End Get
    End Property

    ''' <summary>
    ''' Appends a row whose tab-separated text fills columns 1 onwards. Painting follows AutoRedraw.
    ''' </summary>
    Public Sub AddItem(ByVal text As String, ByVal redraw As Boolean)
        Quiet = True
        View.Rows.Add(text.Split(ControlChars.Tab))
        RowTotal += 1
        Quiet = False
    End Sub

    ''' <summary>
    ''' Empties the grid: no columns and only the header row.
    ''' </summary>
    Public Sub NewFile()
        RowTotal = 1
        Shape(0)
    End Sub

    Public Property SelectionMode As SelectionModeEnum
        Get
            Return If(View.SelectionMode = DataGridViewSelectionMode.FullRowSelect, SelectionModeEnum.ByRow, SelectionModeEnum.Free)
        End Get
        Set(value As SelectionModeEnum)
            View.SelectionMode = If(value = SelectionModeEnum.ByRow, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
        End Set
    End Property

    ''' <summary>
    ''' Stretches the last column to the grid's right edge.
    ''' </summary>
    Public Property ExtendLastCol As Boolean
        Get
            Return Extend
        End Get
        Set(value As Boolean)
            Extend = value
            Shape(View.ColumnCount)
        End Set
    End Property

    Public Property DisplayRowNumber As Boolean
        Get
            Return Numbered
        End Get
        Set(value As Boolean)
            Numbered = value
            Number(0, View.RowCount)
        End Set
    End Property

    Private Sub Number(ByVal first As Integer, ByVal count As Integer)
        For r As Integer = first To first + count - 1
            View.Rows(r).HeaderCell.Value = If(Numbered, CStr(r + 1), Nothing)
        Next
    End Sub

    Private Sub View_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles View.RowsAdded
        Number(e.RowIndex, e.RowCount)
    End Sub

    Public Shadows Property DefaultFont As Font
        Get
            Return View.Font
        End Get
        Set(value As Font)
            View.Font = value
        End Set
    End Property

    Public Property BackColor1 As Color
        Get
            Return View.DefaultCellStyle.BackColor
        End Get
        Set(value As Color)
            View.DefaultCellStyle.BackColor = value
        End Set
    End Property

    Public Property GridColor As Color
        Get
            Return View.GridColor
        End Get
        Set(value As Color)
            View.GridColor = value
        End Set
    End Property

    ''' <summary>
    ''' While False the grid is not painted; setting it True paints the grid again.
    ''' </summary>
    Public Property AutoRedraw As Boolean
        Get
            Return Redraw
        End Get
        Set(value As Boolean)
            Redraw = value
            If value Then View.Invalidate()
        End Set
    End Property

    Private Sub View_CurrentCellChanged(sender As Object, e As EventArgs) Handles View.CurrentCellChanged
        If Not Quiet AndAlso View.CurrentCell IsNot Nothing Then RaiseEvent RowColChange(Me, New RowColChangeEventArgs)
    End Sub

    Private Class GridView
        Inherits DataGridView

        Private ReadOnly Owner As Grid

        Public Sub New(ByVal owner As Grid)
            Me.Owner = owner
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Owner.AutoRedraw Then MyBase.OnPaint(e)
        End Sub
    End Class
End Class

Public Class Cell
    Private ReadOnly View As DataGridView
    Public ReadOnly Property Row As Integer
    Private ReadOnly Col As Integer

    Friend Sub New(ByVal view As DataGridView, ByVal row As Integer, ByVal col As Integer)
        Me.View = view
        Me.Row = row
        Me.Col = col
    End Sub

    Private Function Target() As DataGridViewCell
        If Row = 0 Then Return If(Col = 0, View.TopLeftHeaderCell, View.Columns(Col - 1).HeaderCell)
        Return If(Col = 0, View.Rows(Row - 1).HeaderCell, View.Rows(Row - 1).Cells(Col - 1))
    End Function

    Public Property Text As String
        Get
            Return Convert.ToString(Target().Value)
        End Get
        Set(value As String)
            Target().Value = value
        End Set
    End Property

    ''' <summary>
    ''' The cell's text as a whole number, 0 when it holds none.
    ''' </summary>
    Public ReadOnly Property IntegerValue As Integer
        Get
            Return CInt(Int(Val(Text)))
        End Get
    End Property
End Class

Public Class Column
    Private ReadOnly Target As DataGridViewColumn

    Friend Sub New(ByVal target As DataGridViewColumn)
        Me.Target = target
    End Sub

    Public Property Alignment As AlignmentEnum
        Get
            Return If(Target.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter, AlignmentEnum.CenterMiddle, AlignmentEnum.LeftMiddle)
        End Get
        Set(value As AlignmentEnum)
            Target.DefaultCellStyle.Alignment = If(value = AlignmentEnum.CenterMiddle, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleLeft)
        End Set
    End Property

    ''' <summary>
    ''' Every column is a text-box column; the type set is kept with the column.
    ''' </summary>
    Public Property CellType As CellTypeEnum
        Get
            Return If(Target.Tag Is Nothing, CellTypeEnum.TextBox, CType(Target.Tag, CellTypeEnum))
        End Get
        Set(value As CellTypeEnum)
            Target.Tag = value
        End Set
    End Property
End Class
