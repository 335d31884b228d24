' Stand-in for the DevExpress XtraGrid grid (GridControl, GridView, GridColumn), which NuGet does not
' serve here: a small working replacement on Windows Forms' own DataGridView. GridControl shows the
' rows of its DataSource and DataMember in the visible columns of its MainView; the other options
' that the forms' Designer files set are kept, with no behaviour beyond that.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [Default]
        [True]
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
    End Enum

    Public Enum FormatType
        None
        DateTime
    End Enum

    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    Public Class AppearanceObject
        Public Property Font As Font
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class GridColumn
        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Visible As Boolean
        ''' <summary>
        ''' Setting VisibleIndex here leaves Visible unchanged, and LoadGrid shows a column only
        ''' while Visible is True. In DevExpress, a VisibleIndex of 0 or more makes the column
        ''' visible, and -1 hides it.
        ''' </summary>
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public Property MinWidth As Integer
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ScrollVisibility
        Auto
        Always
    End Enum

    Public MustInherit Class BaseView
        Implements ISupportInitialize

        Private mGridControl As GridControl

        Public Property Name As String = ""

        Public Property GridControl As GridControl
            Get
                Return mGridControl
            End Get
            Set(value As GridControl)
                If mGridControl Is value Then Return
                mGridControl = value
                If value IsNot Nothing Then value.MainView = Me
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mGridControl IsNot Nothing Then mGridControl.LoadGrid()
        End Sub

    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum GridFindPanelLocation
        [Default]
        Bottom
        GroupPanel
    End Enum

    ''' <summary>
    ''' Derives from EventArgs alone, so only the row handle comes with a click: no mouse button,
    ''' click count or location. DevExpress's RowClickEventArgs is mouse event data that carries
    ''' those as well.
    ''' </summary>
    Public Class RowClickEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub

        Public ReadOnly Property RowHandle As Integer
    End Class

    Public Delegate Sub RowClickEventHandler(sender As Object, e As RowClickEventArgs)

    Public Class GridViewAppearances
        Public ReadOnly Property HeaderPanel As New AppearanceObject
    End Class

    Public Class OptionsBehavior
        Public Property Editable As Boolean = True
    End Class

    Public Class OptionsEditForm
        Public Property PopupEditFormWidth As Integer
    End Class

    Public Class OptionsFind
        Public Property AlwaysVisible As Boolean
        Public Property FindPanelLocation As GridFindPanelLocation
    End Class

    Public Class OptionsMenu
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
    End Class

    Public Class OptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ColumnHeaderAutoHeight As DefaultBoolean
        Public Property ShowGroupPanel As Boolean = True
    End Class

    Public Class GridView
        Inherits BaseView

        Public Event RowClick As RowClickEventHandler

        Public ReadOnly Property Columns As New List(Of GridColumn)
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property OptionsBehavior As New OptionsBehavior
        Public ReadOnly Property OptionsEditForm As New OptionsEditForm
        Public ReadOnly Property OptionsFind As New OptionsFind
        Public ReadOnly Property OptionsMenu As New OptionsMenu
        Public ReadOnly Property OptionsView As New OptionsView
        Public Property DetailHeight As Integer
        Public Property HorzScrollVisibility As ScrollVisibility
        Public Property RowHeight As Integer = -1

        Private ReadOnly Property Grid As DataGridView
            Get
                Return GridControl.Grid
            End Get
        End Property

        ''' <summary>The number of data rows shown.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return Grid.Rows.Count
            End Get
        End Property

        ''' <summary>The DataRowView that the row shows, or Nothing for no such row.</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            If rowHandle < 0 OrElse rowHandle >= Grid.Rows.Count Then Return Nothing
            Return Grid.Rows(rowHandle).DataBoundItem
        End Function

        ''' <summary>The value of the row's field, or Nothing where the row has no such field.</summary>
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            ' Only rows bound from a DataTable or DataView, whose items are DataRowView, give a
            ' value here. For a list of plain objects this stub gives Nothing, while DevExpress
            ' reads the field from any bound item type.
            Dim row As DataRowView = TryCast(GetRow(rowHandle), DataRowView)
            If row Is Nothing OrElse Not row.Row.Table.Columns.Contains(fieldName) Then Return Nothing
            Return row(fieldName)
        End Function

        Public Function GetSelectedRows() As Integer()
            Return Grid.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) r.Index).OrderBy(Function(i) i).ToArray()
        End Function

        ''' <summary>Deletes the data row that the row shows.</summary>
        Public Sub DeleteRow(rowHandle As Integer)
            Dim row As DataRowView = TryCast(GetRow(rowHandle), DataRowView)
            If row IsNot Nothing Then row.Delete()
        End Sub

        ''' <summary>Makes the last row the current one.</summary>
        Public Sub MoveLast()
            Dim manager As CurrencyManager = GridControl.Manager
            If manager IsNot Nothing AndAlso manager.Count > 0 Then manager.Position = manager.Count - 1
        End Sub

        ''' <summary>Shows the source's rows again.</summary>
        Public Sub RefreshData()
            Dim manager As CurrencyManager = GridControl.Manager
            If manager IsNot Nothing Then manager.Refresh()
        End Sub

        Friend Sub OnRowClick(rowHandle As Integer)
            RaiseEvent RowClick(Me, New RowClickEventArgs(rowHandle))
        End Sub

    End Class

End Namespace

Namespace DevExpress.XtraGrid

    ''' <summary>The navigator under the grid; only its margin is kept.</summary>
    Public Class ControlNavigator
        Public Property Margin As Padding
    End Class

    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mGrid As New DataGridView With {
            .Dock = DockStyle.Fill,
            .AutoGenerateColumns = False,
            .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False,
            .RowHeadersVisible = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
            .MultiSelect = False}
        Private mDataSource As Object
        Private mDataMember As String = ""
        Private mMainView As BaseView
        Private mInitializing As Boolean

        Public Sub New()
            Controls.Add(mGrid)
            AddHandler mGrid.CellClick, AddressOf GridCellClick
        End Sub

        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator
        Public ReadOnly Property ViewCollection As New List(Of BaseView)

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value
                LoadGrid()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return mDataMember
            End Get
            Set(value As String)
                mDataMember = If(value, "")
                LoadGrid()
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return mMainView
            End Get
            Set(value As BaseView)
                If mMainView Is value Then Return
                mMainView = value
                If value IsNot Nothing Then value.GridControl = Me
                LoadGrid()
            End Set
        End Property

        Friend ReadOnly Property Grid As DataGridView
            Get
                Return mGrid
            End Get
        End Property

        ''' <summary>The binding manager of the rows shown, or Nothing while nothing is bound.</summary>
        Friend ReadOnly Property Manager As CurrencyManager
            Get
                If mGrid.DataSource Is Nothing OrElse mGrid.BindingContext Is Nothing Then Return Nothing
                Return TryCast(mGrid.BindingContext(mGrid.DataSource), CurrencyManager)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            LoadGrid()
        End Sub

        ''' <summary>Binds the rows of DataSource and DataMember to the visible columns of the main view.</summary>
        Friend Sub LoadGrid()
            If mInitializing Then Return
            mGrid.DataSource = Nothing
            mGrid.Columns.Clear()
            Dim view As GridView = TryCast(mMainView, GridView)
            If view Is Nothing Then Return
            mGrid.ReadOnly = Not view.OptionsBehavior.Editable
            For Each column As GridColumn In view.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
                Dim minWidth As Integer = Math.Max(2, column.MinWidth)
                Dim shown As New DataGridViewTextBoxColumn With {
                    .Name = column.Name,
                    .DataPropertyName = column.FieldName,
                    .HeaderText = column.Caption,
                    .MinimumWidth = minWidth,
                    .Width = Math.Max(minWidth, column.Width)}
                shown.DefaultCellStyle.Font = column.AppearanceCell.Font
                ' The format string is applied whatever FormatType holds, so it also takes effect
                ' with FormatType None. DevExpress applies FormatString only when FormatType is
                ' set to something other than None.
                shown.DefaultCellStyle.Format = column.DisplayFormat.FormatString
                shown.HeaderCell.Style.Font = column.AppearanceHeader.Font
                mGrid.Columns.Add(shown)
            Next
            If mDataSource Is Nothing Then Return
            Try
                mGrid.DataSource = ListBindingHelper.GetList(mDataSource, mDataMember)
            Catch ex As ArgumentException
                ' A DataMember that the DataSource does not resolve: nothing is shown until both fit.
            End Try
        End Sub

        Private Sub GridCellClick(sender As Object, e As DataGridViewCellEventArgs)
            Dim view As GridView = TryCast(mMainView, GridView)
            If e.RowIndex >= 0 AndAlso view IsNot Nothing Then view.OnRowClick(e.RowIndex)
        End Sub

    End Class

End Namespace
