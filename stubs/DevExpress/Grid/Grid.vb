' Stand-in for DevExpress WinForms grids (DevExpress.XtraGrid and its views), written from the program's calls.
' GridControl is a DataGridView showing its DataSource (a DataTable or a list of objects); its MainView reads rows back.

Namespace DevExpress.XtraGrid

    Public Class GridControlNavigator
        Public Property Name As String = ""
    End Class

    Public Class ViewCollection
        Inherits ObjectModel.Collection(Of BaseView)
        Private ReadOnly fGrid As GridControl
        Friend Sub New(grid As GridControl)
            fGrid = grid
        End Sub
        Public Sub AddRange(views As BaseView())
            For Each v In views : Add(v) : Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseView)
            MyBase.InsertItem(index, item) : item.GridControl = fGrid
        End Sub
    End Class

    Public Class GridControl
        Inherits DataGridView
        Private fMainView As BaseView
        Public ReadOnly Property ViewCollection As ViewCollection
        Public ReadOnly Property EmbeddedNavigator As New GridControlNavigator

        Public Sub New()
            ViewCollection = New ViewCollection(Me)
            AllowUserToAddRows = False : AllowUserToDeleteRows = False : RowHeadersVisible = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect : MultiSelect = False
            BackgroundColor = SystemColors.Window
            ' Its own binding context, so the rows are there whether or not the grid sits on a form yet.
            BindingContext = New BindingContext
        End Sub

        Public Property MainView As BaseView
            Get
                Return fMainView
            End Get
            Set(value As BaseView)
                fMainView = value
                If value IsNot Nothing Then value.GridControl = Me
                ApplyOptions()
            End Set
        End Property

        Friend Sub ApplyOptions()
            [ReadOnly] = fMainView IsNot Nothing AndAlso Not fMainView.OptionsBehavior.Editable
        End Sub

        Protected Overrides Sub OnDataBindingComplete(e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            ' Columns fit their cells (those on screen for long tables), up to 400 pixels.
            AutoResizeColumns(If(Rows.Count <= 500, DataGridViewAutoSizeColumnsMode.AllCells, DataGridViewAutoSizeColumnsMode.DisplayedCells))
            For Each c As DataGridViewColumn In Columns : c.Width = Math.Min(c.Width, 400) : Next
            fMainView?.ApplyLayout()
        End Sub

        ' A value the grid can't show (e.g. a binary column) leaves its cell blank instead of raising a dialog.
        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            MyBase.OnDataError(False, e)
        End Sub

        ' The columns and rows on show, in the order shown.
        Friend Function Table() As ExportTable
            Dim cols = Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToArray()
            Dim t As New ExportTable(cols.Select(Function(c) c.HeaderText))
            For Each r As DataGridViewRow In Rows
                If r.Visible Then t.Rows.Add(cols.Select(Function(c) r.Cells(c.Index).Value).ToArray())
            Next
            Return t
        End Function

        Public Sub ExportToText(filePath As String)
            Table().WriteText(filePath)
        End Sub
        Public Sub ExportToHtml(filePath As String)
            Table().WriteHtml(filePath)
        End Sub
        Public Sub ExportToXls(filePath As String)
            Table().WriteXls(filePath)
        End Sub
        Public Sub ExportToPdf(filePath As String)
            Table().WritePdf(filePath)
        End Sub
        Public Sub Print()
            Table().Print(Name)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    ' The columns the grid made for its data source.
    Public Class GridColumnCollection
        Private ReadOnly fView As BaseView
        Friend Sub New(view As BaseView)
            fView = view
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return If(fView.Grid Is Nothing, 0, fView.Grid.Columns.Count)
            End Get
        End Property
        Public Sub Clear()
            fView.Grid?.Columns.Clear()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Class ViewOptionsBehavior
        Private ReadOnly fView As BaseView
        Private fEditable As Boolean = True
        Friend Sub New(view As BaseView)
            fView = view
        End Sub
        Public Property Editable As Boolean
            Get
                Return fEditable
            End Get
            Set(value As Boolean)
                fEditable = value : fView.Grid?.ApplyOptions()
            End Set
        End Property
    End Class

    ' A view of a GridControl. Row handles are the rows' places in the order shown.
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Private fLayout As XElement
        Public Property Name As String = ""
        Public Property GridControl As GridControl
        Public ReadOnly Property OptionsBehavior As ViewOptionsBehavior
        Public ReadOnly Property Columns As GridColumnCollection

        Public Sub New()
            OptionsBehavior = New ViewOptionsBehavior(Me) : Columns = New GridColumnCollection(Me)
        End Sub

        ' The grid's rows belong to its MainView; another view of the grid shows none.
        Friend ReadOnly Property Grid As GridControl
            Get
                Return If(GridControl IsNot Nothing AndAlso GridControl.MainView Is Me, GridControl, Nothing)
            End Get
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(Grid Is Nothing, 0, Grid.Rows.Count)
            End Get
        End Property

        ' The current row, the first while none was chosen, -1 without rows.
        Public Property FocusedRowHandle As Integer
            Get
                If Grid Is Nothing OrElse Grid.Rows.Count = 0 Then Return -1
                Return Math.Max(0, Grid.CurrentCellAddress.Y)
            End Get
            Set(value As Integer)
                If Grid Is Nothing OrElse value < 0 OrElse value >= Grid.Rows.Count Then Return
                Dim col = Grid.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).FirstOrDefault()
                If col Is Nothing Then Return
                ' Mono's DataGridView fails to scroll to a row when it shows none (a grid too small, as on a hidden
                ' window), once the row is already current.
                Try
                    Grid.CurrentCell = Grid.Rows(value).Cells(col.Index)
                Catch ex As ArgumentOutOfRangeException When Grid.DisplayedRowCount(False) = 0
                End Try
            End Set
        End Property

        ' The field's value in the row's data item (DBNull for an empty table cell); Nothing for no such row or field.
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            If Grid Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= Grid.Rows.Count Then Return Nothing
            Dim item = Grid.Rows(rowHandle).DataBoundItem
            Dim rowView = TryCast(item, DataRowView)
            If rowView IsNot Nothing Then Return If(rowView.Row.Table.Columns.Contains(fieldName), rowView(fieldName), Nothing)
            Return If(item Is Nothing, Nothing, TypeDescriptor.GetProperties(item).Find(fieldName, True)?.GetValue(item))
        End Function

        Public Sub ClearColumnsFilter()
            If TypeOf Grid?.DataSource Is DataTable Then DirectCast(Grid.DataSource, DataTable).DefaultView.RowFilter = ""
            If TypeOf Grid?.DataSource Is DataView Then DirectCast(Grid.DataSource, DataView).RowFilter = ""
        End Sub

        ' Layout: each column's field, caption, visibility, place and width, as XML.
        Private Shared Function FieldOf(c As DataGridViewColumn) As String
            Return If(String.IsNullOrEmpty(c.DataPropertyName), c.Name, c.DataPropertyName)
        End Function

        ' Writes the columns on show, or the layout last read when the grid has none yet.
        Public Sub SaveLayoutToXml(xmlFile As String)
            If Grid IsNot Nothing AndAlso Grid.Columns.Count > 0 Then
                fLayout = New XElement("Layout", From c In Grid.Columns.Cast(Of DataGridViewColumn)()
                                                 Select New XElement("Column", New XAttribute("FieldName", FieldOf(c)), New XAttribute("Caption", c.HeaderText),
                                                     New XAttribute("Visible", c.Visible), New XAttribute("VisibleIndex", c.DisplayIndex), New XAttribute("Width", c.Width)))
            End If
            If fLayout Is Nothing Then fLayout = New XElement("Layout")
            fLayout.SetAttributeValue("View", Name)
            fLayout.Save(xmlFile)
        End Sub

        ' Reads a layout and applies it to the columns now and each time the grid is bound again.
        Public Sub RestoreLayoutFromXml(xmlFile As String)
            fLayout = XElement.Load(xmlFile) : ApplyLayout()
        End Sub

        Friend Sub ApplyLayout()
            If fLayout Is Nothing OrElse Grid Is Nothing Then Return
            For Each e In fLayout.Elements("Column").OrderBy(Function(x) CInt(x.@VisibleIndex))
                Dim c = Grid.Columns.Cast(Of DataGridViewColumn)().FirstOrDefault(Function(x) FieldOf(x) = e.@FieldName)
                If c Is Nothing Then Continue For
                c.HeaderText = e.@Caption : c.Visible = CBool(e.@Visible) : c.Width = Math.Max(c.MinimumWidth, CInt(e.@Width))
                c.DisplayIndex = Math.Min(Math.Max(0, CInt(e.@VisibleIndex)), Grid.Columns.Count - 1)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
    End Class

    Public Class GridOptionsPrint
        Public Property ExpandAllDetails As Boolean
        Public Property ExpandAllGroups As Boolean = True
        Public Property AutoWidth As Boolean = True
    End Class

    Public Class GridView
        Inherits BaseView
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Layout

    Public Enum LayoutViewPrintMode
        [Default]
        Column
    End Enum

    Public Class LayoutViewOptionsPrint
        Public Property PrintMode As LayoutViewPrintMode
    End Class

    Public Class LayoutViewCard
        Public Property Name As String = ""
    End Class

    ' Its cards are the grid's rows, one a line.
    Public Class LayoutView
        Inherits BaseView
        Public ReadOnly Property OptionsPrint As New LayoutViewOptionsPrint
        Public Property TemplateCard As LayoutViewCard
    End Class

End Namespace
