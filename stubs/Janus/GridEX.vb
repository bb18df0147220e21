' Stand-in for the Janus GridEX controls (a commercial product no registry serves): only the types and
' members that ClassLibrary1 uses, built on a Windows Forms DataGridView. The grid binds a DataSet's
' table, keeps its own current row and column, paints columns and format conditions through their
' styles, and raises Click after a mouse click on a row has made that row current.
Namespace Janus.Windows.GridEX

    Public Enum InheritableBoolean
        [False]
        [True]
    End Enum

    Public Enum Office2007ColorScheme
        [Default]
    End Enum

    Public Enum VisualStyle
        [Default]
    End Enum

    Public Enum HeaderOrder
        [Default]
    End Enum

    Public Enum EditType
        [Default]
        NoEdit
    End Enum

    Public Enum ConditionOperator
        Equal
    End Enum

    Public Class GridEXFormatStyle
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property FontSize As Single
        Public Property FontBold As TriState
        Public Property FontUnderline As TriState

        Friend Sub ApplyTo(ByVal target As DataGridViewCellStyle)
            If Not BackColor.IsEmpty Then target.BackColor = BackColor
            If Not ForeColor.IsEmpty Then target.ForeColor = ForeColor
            Dim style As FontStyle = target.Font.Style
            ' Only TriState.True has any effect here: False leaves bold or underline already in
            ' the cell's font, and the style's Font is never applied to cells, unlike GridEX.
            If FontBold = TriState.True Then style = style Or FontStyle.Bold
            If FontUnderline = TriState.True Then style = style Or FontStyle.Underline
            Dim size As Single = If(FontSize > 0, FontSize, target.Font.Size)
            If style <> target.Font.Style OrElse size <> target.Font.Size Then target.Font = New Font(target.Font.FontFamily, size, style)
        End Sub
    End Class

    Public Class GridEXColumn
        Private ReadOnly Grid As GridEX
        Friend ReadOnly Column As DataGridViewColumn

        Public Property EditType As EditType
        Public ReadOnly Property CellStyle As New GridEXFormatStyle

        Friend Sub New(ByVal grid As GridEX, ByVal column As DataGridViewColumn)
            Me.Grid = grid
            Me.Column = column
        End Sub

        Public ReadOnly Property DataMember As String
            Get
                Return Column.DataPropertyName
            End Get
        End Property

        Public ReadOnly Property Caption As String
            Get
                Return Column.HeaderText
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return Column.Visible
            End Get
            Set(ByVal value As Boolean)
                Column.Visible = value
                Grid.OnColumnsChanged()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Column.Width
            End Get
            Set(ByVal value As Integer)
                Column.Width = value
            End Set
        End Property
    End Class

    Public Class GridEXColumnCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, GridEXColumn)

        Protected Overrides Function GetKeyForItem(ByVal item As GridEXColumn) As String
            Return item.DataMember
        End Function
    End Class

    Public Class GridEXFormatCondition
        Friend ReadOnly Column As GridEXColumn
        Friend ReadOnly Value As Object
        Public ReadOnly Property FormatStyle As New GridEXFormatStyle

        ''' <summary>
        ''' The operator argument is ignored, so every condition tests equality, whereas GridEX also
        ''' offers other operators.
        ''' </summary>
        Public Sub New(ByVal column As GridEXColumn, ByVal conditionOperator As ConditionOperator, ByVal value As Object)
            Me.Column = column
            Me.Value = value
        End Sub
    End Class

    Public Class GridEXTable
        Public ReadOnly Property Columns As New GridEXColumnCollection
        Public ReadOnly Property FormatConditions As New List(Of GridEXFormatCondition)
    End Class

    Public Class GridEXCell
        Public ReadOnly Property Column As GridEXColumn

        Friend Sub New(ByVal column As GridEXColumn)
            Me.Column = column
        End Sub
    End Class

    Public Class GridEXRow
        Private ReadOnly Table As GridEXTable

        Friend Sub New(ByVal table As GridEXTable)
            Me.Table = table
        End Sub

        Public ReadOnly Property Cells(ByVal index As Integer) As GridEXCell
            Get
                ' The cell carries only its column and no value, unlike a GridEX cell.
                Return New GridEXCell(Table.Columns(index))
            End Get
        End Property
    End Class

    Public Class GridEX
        Inherits UserControl
        Implements ISupportInitialize

        Friend WithEvents Grid As New DataGridView With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
        Private View As DataView
        Private CurrentIndex As Integer = -1
        Private ColumnIndex As Integer

        Friend Event ColumnsChanged As EventHandler

        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property AllowRemoveColumns As InheritableBoolean
        Public Property BuiltInTextsData As String
        Public Property Office2007ColorScheme As Office2007ColorScheme
        Public Property VisualStyle As VisualStyle
        Public ReadOnly Property AlternatingRowFormatStyle As New GridEXFormatStyle
        Public ReadOnly Property HeaderFormatStyle As New GridEXFormatStyle
        Public ReadOnly Property Tables As New List(Of GridEXTable)

        Public Sub New()
            Controls.Add(Grid)
        End Sub

        Public Property AllowEdit As InheritableBoolean
            Get
                Return If(Grid.ReadOnly, InheritableBoolean.False, InheritableBoolean.True)
            End Get
            Set(ByVal value As InheritableBoolean)
                Grid.ReadOnly = value = InheritableBoolean.False
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ' Only the alternating rows' back color and the header font are carried over, and only
            ' once, here. Other parts of those two styles, and later changes to them, have no
            ' effect, unlike GridEX, which paints with the whole style.
            Grid.AlternatingRowsDefaultCellStyle.BackColor = AlternatingRowFormatStyle.BackColor
            If HeaderFormatStyle.Font IsNot Nothing Then Grid.ColumnHeadersDefaultCellStyle.Font = HeaderFormatStyle.Font
        End Sub

        Public ReadOnly Property RootTable As GridEXTable
            Get
                Return If(Tables.Count > 0, Tables(0), Nothing)
            End Get
        End Property

        ''' <summary>Makes RootTable anew, one column for each column of the bound table, and shows them.</summary>
        Public Sub RetrieveStructure()
            ' DataSource must be a DataSet: a DataTable or DataView fails this cast, though GridEX
            ' binds those too.
            Dim table As DataTable = CType(DataSource, DataSet).Tables(DataMember)
            Dim root As New GridEXTable
            Grid.DataSource = Nothing
            Grid.Columns.Clear()
            For Each dataColumn As DataColumn In table.Columns
                Dim column As DataGridViewColumn = If(dataColumn.DataType Is GetType(Boolean), New DataGridViewCheckBoxColumn, New DataGridViewTextBoxColumn)
                column.Name = dataColumn.ColumnName
                column.DataPropertyName = dataColumn.ColumnName
                column.HeaderText = dataColumn.ColumnName
                Grid.Columns.Add(column)
                root.Columns.Add(New GridEXColumn(Me, column))
            Next
            Tables.Clear()
            Tables.Add(root)
            View = table.DefaultView
            Grid.DataSource = View
            CurrentIndex = If(View.Count > 0, 0, -1)
            ColumnIndex = 0
            OnColumnsChanged()
        End Sub

        Friend Sub OnColumnsChanged()
            RaiseEvent ColumnsChanged(Me, EventArgs.Empty)
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(View Is Nothing, 0, View.Count)
            End Get
        End Property

        Public Property Row As Integer
            Get
                Return CurrentIndex
            End Get
            Set(ByVal value As Integer)
                ' Setting Row moves only the index that GetValue and SetValue read. The
                ' DataGridView's selection and scroll position stay where they were, whereas in
                ' GridEX the grid's current row moves.
                CurrentIndex = value
            End Set
        End Property

        Public ReadOnly Property Col As Integer
            Get
                Return ColumnIndex
            End Get
        End Property

        Public ReadOnly Property CurrentColumn As GridEXColumn
            Get
                Return RootTable.Columns(ColumnIndex)
            End Get
        End Property

        Public ReadOnly Property CurrentRow As GridEXRow
            Get
                Return New GridEXRow(RootTable)
            End Get
        End Property

        ''' <summary>Reads the current row; the column is given by index, DataMember or GridEXColumn.</summary>
        Public Function GetValue(ByVal column As Object) As Object
            Return View(CurrentIndex)(MemberOf(column))
        End Function

        ''' <summary>Writes into the current row's DataRow.</summary>
        Public Sub SetValue(ByVal column As Object, ByVal value As Object)
            View(CurrentIndex).Row(MemberOf(column)) = value
        End Sub

        Private Function MemberOf(ByVal column As Object) As String
            If TypeOf column Is GridEXColumn Then Return CType(column, GridEXColumn).DataMember
            If TypeOf column Is String Then Return CStr(column)
            Return RootTable.Columns(CInt(column)).DataMember
        End Function

        Private Sub Grid_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles Grid.CellMouseClick
            If e.RowIndex < 0 Then Return
            ' Only a mouse click moves CurrentIndex. Moving with the keyboard changes the
            ' DataGridView's current cell but not Row, unlike GridEX.
            CurrentIndex = e.RowIndex
            ColumnIndex = e.ColumnIndex
            OnClick(EventArgs.Empty)
        End Sub

        Private Sub Grid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles Grid.CellFormatting
            If e.RowIndex < 0 OrElse e.RowIndex >= RowCount OrElse e.ColumnIndex < 0 Then Return
            RootTable.Columns(e.ColumnIndex).CellStyle.ApplyTo(e.CellStyle)
            For Each condition As GridEXFormatCondition In RootTable.FormatConditions
                Dim value As Object = View(e.RowIndex)(condition.Column.DataMember)
                If Not IsDBNull(value) AndAlso value = condition.Value Then condition.FormatStyle.ApplyTo(e.CellStyle)
            Next
        End Sub
    End Class

    ''' <summary>Lists the columns of its GridEX, checked when shown; checking or unchecking one shows or hides it.</summary>
    Public Class GridEXFieldChooserControl
        Inherits UserControl

        Friend WithEvents List As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
        Private Grid As GridEX
        Private Filling As Boolean

        Public Property HeaderOrder As HeaderOrder
        Public Property Office2007ColorScheme As Office2007ColorScheme

        Public Sub New()
            Controls.Add(List)
        End Sub

        Public Property GridEX As GridEX
            Get
                Return Grid
            End Get
            Set(ByVal value As GridEX)
                Grid = value
                AddHandler Grid.ColumnsChanged, AddressOf FillList
            End Set
        End Property

        Private Sub FillList(ByVal sender As Object, ByVal e As EventArgs)
            If Filling Then Return
            Filling = True
            List.Items.Clear()
            For Each column As GridEXColumn In Grid.RootTable.Columns
                List.Items.Add(column.Caption, column.Visible)
            Next
            Filling = False
        End Sub

        Private Sub List_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles List.ItemCheck
            If Filling Then Return
            Filling = True
            Grid.RootTable.Columns(e.Index).Visible = e.NewValue = CheckState.Checked
            Filling = False
        End Sub
    End Class

End Namespace
