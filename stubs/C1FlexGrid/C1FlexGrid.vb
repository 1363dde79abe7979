' Stand-in for the ComponentOne FlexGrid control (C1.Win.C1FlexGrid), which no package registry
' here serves. It holds only the members that frmMain uses: a grid filled from a DataTable, with
' header row 0, column formats and alignment, and one grand-total row made by Subtotal.

Namespace C1.Win.C1FlexGrid.Util.BaseControls

    ''' <summary>
    ''' Each assignment to DataSource rebuilds the row list from scratch, and Item, Subtotal and
    ''' OnPaint all work on that same list. Each row owns its cells as a list that grows on write. A
    ''' subtotal row is found again by its level, not by its position, so it can be refilled after
    ''' rows are inserted above it.
    ''' </summary>
    Public Enum BorderStyleEnum
        None
        Raised
    End Enum

End Namespace

Namespace C1.Win.C1FlexGrid

    Public Enum TextAlignEnum
        LeftCenter
        CenterCenter
        RightCenter
    End Enum

    Public Enum SubtotalPositionEnum
        AboveData
        BelowData
    End Enum

    Public Enum AggregateEnum
        Sum
    End Enum

    Public Enum HighLightEnum
        Never
        WithFocus
    End Enum

    Public Enum SelectionModeEnum
        [Default]
        Row
    End Enum

    Public Class CellStyleCollection
        Public Sub New(ByVal styles As String)
        End Sub
    End Class

    Public Class Column
        Public Property Format As String
        Public Property TextAlign As TextAlignEnum
        Public Property TextAlignFixed As TextAlignEnum
        Public Property Visible As Boolean = True
    End Class

    Public Class Row
        Public Property Height As Integer = 18
        ' The cells of the row by column; a column added later reads as Nothing until it is set.
        Friend ReadOnly Cells As New List(Of Object)
        ' The level of the Subtotal call that made this row, or -1 for a data or header row.
        Friend SubtotalLevel As Integer = -1
    End Class

    Public Class ColumnCollection
        Inherits List(Of Column)

        Public Overloads Function Add() As Column
            Dim col As New Column
            Add(col)
            Return col
        End Function
    End Class

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private _dataSource As Object
        Public ReadOnly Property Cols As New ColumnCollection
        Public ReadOnly Property Rows As New List(Of Row)
        ''' <summary>
        ''' AllowEditing, ColumnInfo, HighLight, ScrollBars and SelectionMode are only stored in
        ''' this stub and never read, whereas the library's grid acts on them, for instance letting
        ''' cells be edited or laying out its columns from ColumnInfo.
        ''' </summary>
        Public Property AllowEditing As Boolean
        Public Property BorderStyle As Util.BaseControls.BorderStyleEnum
        Public Property ColumnInfo As String
        Public Property ExtendLastCol As Boolean
        Public Property HighLight As HighLightEnum
        Public Property ScrollBars As ScrollBars
        Public Property SelectionMode As SelectionModeEnum
        Public Property Styles As CellStyleCollection
        Public Property SubtotalPosition As SubtotalPositionEnum

        Public Sub New()
            DoubleBuffered = True
            BackColor = SystemColors.Window
        End Sub

        ' Row 0 holds the column names, then one row per table row.
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                Cols.Clear()
                Rows.Clear()
                ' Only a DataTable is taken here: any other source fails this cast, whereas the
                ' library's grid also binds other sources such as a DataView.
                Dim table As DataTable = CType(value, DataTable)
                Dim header As New Row
                For Each dc As DataColumn In table.Columns
                    Cols.Add()
                    header.Cells.Add(dc.ColumnName)
                Next
                Rows.Add(header)
                For Each dr As DataRow In table.Rows
                    Dim r As New Row
                    r.Cells.AddRange(dr.ItemArray)
                    Rows.Add(r)
                Next
                Invalidate()
            End Set
        End Property

        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Dim cells As List(Of Object) = Rows(row).Cells
                If col < cells.Count Then Return cells(col)
                Return Nothing
            End Get
            Set(ByVal value As Object)
                Dim cells As List(Of Object) = Rows(row).Cells
                While cells.Count <= col
                    cells.Add(Nothing)
                End While
                cells(col) = value
                Invalidate()
            End Set
        End Property

        ' Only the grand total (groupOn -1) is made: one row for the level, holding the sum of column
        ' totalOn over the data rows; later calls at the same level fill that same row.
        Public Sub Subtotal(ByVal aggregate As AggregateEnum, ByVal level As Integer, ByVal groupOn As Integer, ByVal totalOn As Integer, Optional ByVal caption As String = Nothing)
            Dim total As Row = Rows.Find(Function(r) r.SubtotalLevel = level)
            If total Is Nothing Then
                total = New Row With {.SubtotalLevel = level}
                Rows.Insert(If(SubtotalPosition = SubtotalPositionEnum.AboveData, 1, Rows.Count), total)
            End If
            Dim sum As Decimal = 0
            For i As Integer = 1 To Rows.Count - 1
                Dim value As Object = Item(i, totalOn)
                If Rows(i).SubtotalLevel = -1 AndAlso value IsNot Nothing AndAlso Not IsDBNull(value) Then
                    sum += Convert.ToDecimal(value)
                End If
            Next
            Dim index As Integer = Rows.IndexOf(total)
            Item(index, totalOn) = sum
            If caption IsNot Nothing Then Item(index, 0) = caption
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Function CellText(ByVal row As Integer, ByVal col As Integer) As String
            Dim value As Object = Item(row, col)
            Dim format As String = Cols(col).Format
            If row > 0 AndAlso Not String.IsNullOrEmpty(format) AndAlso TypeOf value Is IFormattable Then
                Return CType(value, IFormattable).ToString(format, Nothing)
            End If
            Return Convert.ToString(value)
        End Function

        ' Draws the visible columns, each as wide as its widest text, the header row shaded.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim x As Integer = 0
            For c As Integer = 0 To Cols.Count - 1
                If Not Cols(c).Visible Then Continue For
                Dim width As Integer = 40
                For r As Integer = 0 To Rows.Count - 1
                    width = Math.Max(width, Math.Min(240, TextRenderer.MeasureText(CellText(r, c), Font).Width + 8))
                Next
                Dim y As Integer = 0
                For r As Integer = 0 To Rows.Count - 1
                    Dim cell As New Rectangle(x, y, width, Rows(r).Height)
                    If r = 0 Then e.Graphics.FillRectangle(SystemBrushes.Control, cell)
                    e.Graphics.DrawRectangle(SystemPens.ControlDark, cell)
                    Dim align As TextAlignEnum = If(r = 0, Cols(c).TextAlignFixed, Cols(c).TextAlign)
                    Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis
                    If align = TextAlignEnum.CenterCenter Then flags = flags Or TextFormatFlags.HorizontalCenter
                    If align = TextAlignEnum.RightCenter Then flags = flags Or TextFormatFlags.Right
                    TextRenderer.DrawText(e.Graphics, CellText(r, c), Font, cell, ForeColor, flags)
                    y += Rows(r).Height
                Next
                x += width
            Next
        End Sub

    End Class

End Namespace
