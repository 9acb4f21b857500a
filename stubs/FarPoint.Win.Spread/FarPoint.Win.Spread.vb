' Stand-in for the FarPoint Spread grid control, which no package registry serves. It keeps only
' the members that SynGen calls and shows each sheet as a Windows Forms DataGridView, so a user
' types into its cells.
Imports System.ComponentModel
Imports System.Globalization

Namespace FarPoint.Win.Spread

    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum TabStripPolicy
        AsNeeded
        Always
        Never
    End Enum

    ''' <summary>The spread control: it shows its first sheet, with the sheet's name on a tab below when asked.</summary>
    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly tabLabel As New Label With {.Dock = DockStyle.Bottom, .Height = 18, .Visible = False}
        Private hPolicy As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Private vPolicy As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Private tabPolicy As TabStripPolicy = TabStripPolicy.AsNeeded

        Public ReadOnly Property Sheets As New SheetViewCollection(Me)
        Public Property TabStripRatio As Double = 0.5

        Public Sub New()
            Controls.Add(tabLabel)
        End Sub

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return hPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                hPolicy = value
                ShowSheet()
            End Set
        End Property

        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return vPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                vPolicy = value
                ShowSheet()
            End Set
        End Property

        Public Property TabStripPolicy As TabStripPolicy
            Get
                Return tabPolicy
            End Get
            Set(ByVal value As TabStripPolicy)
                tabPolicy = value
                ShowSheet()
            End Set
        End Property

        Friend Sub ShowSheet()
            If Sheets.Count = 0 Then Return
            ' Only the first sheet is ever shown, and the tab below is a plain label that cannot
            ' switch sheets. Spread's tab strip, by contrast, shows the active sheet and lets the
            ' user switch between sheets.
            Dim sheet As SheetView = Sheets(0)
            If sheet.Grid.Parent IsNot Me Then
                Controls.Add(sheet.Grid)
                sheet.Grid.BringToFront()
            End If
            Dim bars As ScrollBars = ScrollBars.None
            ' Always and AsNeeded both give the grid its bars, which a DataGridView shows only
            ' when the cells overflow. In Spread, Always keeps a scroll bar shown even when there
            ' is nothing to scroll.
            If hPolicy <> ScrollBarPolicy.Never Then bars = bars Or ScrollBars.Horizontal
            If vPolicy <> ScrollBarPolicy.Never Then bars = bars Or ScrollBars.Vertical
            sheet.Grid.ScrollBars = bars
            ' Without a horizontal scroll bar the columns share the width, so none is out of sight.
            sheet.Grid.AutoSizeColumnsMode = If(hPolicy = ScrollBarPolicy.Never, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            tabLabel.Text = sheet.SheetName
            tabLabel.Visible = tabPolicy = TabStripPolicy.Always OrElse (tabPolicy = TabStripPolicy.AsNeeded AndAlso Sheets.Count > 1)
            tabLabel.Width = CInt(Width * TabStripRatio)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowSheet()
        End Sub
    End Class

    Public Class SheetViewCollection
        Private ReadOnly owner As FpSpread
        Private ReadOnly list As New List(Of SheetView)

        Friend Sub New(ByVal owner As FpSpread)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SheetView
            Get
                Return list(index)
            End Get
        End Property

        Public Sub Add(ByVal sheet As SheetView)
            list.Add(sheet)
            owner.ShowSheet()
        End Sub
    End Class

    ''' <summary>One sheet of cells, kept in its own grid.</summary>
    Public Class SheetView
        Implements ISupportInitialize

        Friend ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False, .SelectionMode = DataGridViewSelectionMode.CellSelect,
            .RowHeadersWidth = 40}
        Private sheetModels As New DocumentModels
        Private ReadOnly columnList As New List(Of Column)

        Public Property SheetName As String = "Sheet1"

        ''' <summary>The sheet's layout: setting it gives the sheet the model's columns and headers.</summary>
        Public Property Models As DocumentModels
            Get
                Return sheetModels
            End Get
            Set(ByVal value As DocumentModels)
                sheetModels = value
                ColumnCount = value.ColumnHeaders.Length
                For c As Integer = 0 To value.ColumnHeaders.Length - 1
                    Grid.Columns(c).HeaderText = value.ColumnHeaders(c)
                Next
            End Set
        End Property

        Public Property RowCount As Integer
            Get
                Return Grid.RowCount
            End Get
            Set(ByVal value As Integer)
                If value > 0 AndAlso Grid.ColumnCount = 0 Then ColumnCount = 1
                Grid.RowCount = value
                For r As Integer = 0 To value - 1
                    Grid.Rows(r).HeaderCell.Value = (r + 1).ToString
                Next
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return Grid.ColumnCount
            End Get
            Set(ByVal value As Integer)
                Grid.ColumnCount = value
                Do While columnList.Count < value
                    Dim c As Integer = columnList.Count
                    If c < sheetModels.ColumnHeaders.Length Then
                        Grid.Columns(c).HeaderText = sheetModels.ColumnHeaders(c)
                    Else
                        Grid.Columns(c).HeaderText = (c + 1).ToString
                    End If
                    Grid.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
                    columnList.Add(New Column)
                Loop
                If columnList.Count > value Then columnList.RemoveRange(value, columnList.Count - value)
                Grid.Invalidate()
            End Set
        End Property

        Public ReadOnly Property Cells(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Return New Cell(Grid, row, column)
            End Get
        End Property

        Public ReadOnly Property Columns As IList(Of Column)
            Get
                Return columnList
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>A sheet's column layout: its header texts. A designer resource gives it as one
        ''' comma-separated string.</summary>
        <TypeConverter(GetType(DocumentModelsConverter))>
        Public Class DocumentModels
            Public Property ColumnHeaders As String() = New String() {}
        End Class
    End Class

    Public Class DocumentModelsConverter
        Inherits TypeConverter

        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
            If TypeOf value Is String Then
                Dim text As String = CStr(value).Trim
                Dim headers As String() = If(text = "", New String() {}, text.Split(","c))
                Return New SheetView.DocumentModels With {.ColumnHeaders = headers}
            End If
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class

    Public Class Column
        Public Property CellType As Global.FarPoint.Win.Spread.CellType.TextCellType
    End Class

    ''' <summary>A view of one grid cell.</summary>
    Public Class Cell
        Private ReadOnly grid As DataGridView
        Private ReadOnly row, column As Integer

        Friend Sub New(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer)
            Me.grid = grid
            Me.row = row
            Me.column = column
        End Sub

        Public Property Text As String
            Get
                If grid.IsCurrentCellInEditMode Then grid.EndEdit()
                Dim value As Object = grid.Rows(row).Cells(column).Value
                Return If(value Is Nothing, "", value.ToString)
            End Get
            Set(ByVal value As String)
                grid.Rows(row).Cells(column).Value = value
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return grid.Rows(row).Cells(column).ReadOnly
            End Get
            Set(ByVal value As Boolean)
                grid.Rows(row).Cells(column).ReadOnly = value
            End Set
        End Property
    End Class

End Namespace

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Marks a column as holding plain text, which every grid column here does.</summary>
    Public Class TextCellType
    End Class

End Namespace
