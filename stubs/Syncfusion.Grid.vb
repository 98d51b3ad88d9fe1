' Stand-in for the Syncfusion grouping grid: GridGroupingControl does its work on a DataGridView.
' It binds the DataSource, hides the columns taken out of VisibleColumns, applies each column
' descriptor, colours the rows that match each conditional format (DataTable expression syntax),
' gives the current record and raises TableControlCellDoubleClick. A tick in an editable Boolean
' column goes straight into the bound DataTable. The other members are plain properties.
Imports Syncfusion.Drawing
Imports Syncfusion.Grouping

Namespace Syncfusion.Drawing
    ''' <summary>
    ''' Only a solid colour is held, while the real BrushInfo can also hold gradients and patterns.
    ''' </summary>
    Public Class BrushInfo
        Public ReadOnly Property BackColor As Color

        Public Sub New(ByVal cor As Color)
            BackColor = cor
        End Sub
    End Class
End Namespace

Namespace Syncfusion.Grouping
    Public Enum EngineOptimizations
        None = 0
        DisableCounters = 1
    End Enum

    ''' <summary>
    ''' One row of the grid's data source.
    ''' </summary>
    Public Class Record
        Private ReadOnly myLinha As DataRowView

        Public Sub New(ByVal linha As DataRowView)
            myLinha = linha
        End Sub

        Public Function GetValue(ByVal sCampo As String) As Object
            Return myLinha(sCampo)
        End Function
    End Class
End Namespace

Namespace Syncfusion.Windows.Forms
    Public Enum GridVisualStyles
        SystemTheme = 0
        Office2016Colorful = 10
        Office2016Black = 12
    End Enum
End Namespace

Namespace Syncfusion.Windows.Forms.Grid
    Public Enum GridHorizontalAlignment
        Left
        Center
        Right
    End Enum

    Public Enum GridVerticalAlignment
        Top
        Middle
        Bottom
    End Enum

    Public Enum GridShowCurrentCellBorder
        AlwaysVisible = 0
        GrayWhenLostFocus = 4
    End Enum

    Public Class GridFontInfo
        Public Property Size As Single
        Public Property Bold As Boolean
    End Class

    Public Class GridStyleInfo
        Public ReadOnly Property Font As New GridFontInfo
        Public Property Interior As BrushInfo
        Public Property TextColor As Color
        Public Property HorizontalAlignment As GridHorizontalAlignment
        Public Property VerticalAlignment As GridVerticalAlignment
        Public Property [ReadOnly] As Boolean
        Public Property Format As String = ""
        Public Property WrapText As Boolean
    End Class
End Namespace

Namespace Syncfusion.Windows.Forms.Grid.Grouping

    Public Enum GridListBoxSelectionCurrentCellOptions
        None
        HideCurrentCell
    End Enum

    Public Class GridAppearance
        Public ReadOnly Property AnyRecordFieldCell As New GridStyleInfo
    End Class

    Public Class GridColumnDescriptor
        Public Property Name As String
        Public Property Width As Integer
        Public Property [ReadOnly] As Boolean
        Public ReadOnly Property Appearance As New GridAppearance
    End Class

    Public Class GridColumnDescriptorCollection
        Inherits ObjectModel.KeyedCollection(Of String, GridColumnDescriptor)

        Protected Overrides Function GetKeyForItem(ByVal item As GridColumnDescriptor) As String
            Return item.Name
        End Function
    End Class

    Public Class GridConditionalFormatDescriptor
        Public Property Name As String
        Public Property Expression As String
        Public ReadOnly Property Appearance As New GridAppearance
    End Class

    Public Class GridTableDescriptor
        Public Property AllowEdit As Boolean
        Public Property AllowNew As Boolean
        Public Property AllowRemove As Boolean
        Public ReadOnly Property Columns As New GridColumnDescriptorCollection
        Public ReadOnly Property VisibleColumns As New List(Of String)
        Public ReadOnly Property ConditionalFormats As New List(Of GridConditionalFormatDescriptor)
    End Class

    Public Class GridTable
        Private ReadOnly myGrelha As GridGroupingControl

        Public Sub New(ByVal grelha As GridGroupingControl)
            myGrelha = grelha
        End Sub

        Public Property DefaultRecordRowHeight As Integer
            Get
                Return myGrelha.RowTemplate.Height
            End Get
            Set(ByVal value As Integer)
                myGrelha.RowTemplate.Height = value
            End Set
        End Property

        ''' <summary>
        ''' The record of the grid's current row, or Nothing.
        ''' </summary>
        Public ReadOnly Property CurrentRecord As Record
            Get
                If myGrelha.CurrentRow Is Nothing Then Return Nothing
                Dim linha As DataRowView = TryCast(myGrelha.CurrentRow.DataBoundItem, DataRowView)
                Return If(linha Is Nothing, Nothing, New Record(linha))
            End Get
        End Property
    End Class

    Public Class GridTableControl
        Public Property Table As GridTable
    End Class

    Public Class GridTableOptions
        Public Property AllowSortColumns As Boolean
        Public Property ListBoxSelectionMode As SelectionMode
        Public Property SelectionBackColor As Color
        Public Property ListBoxSelectionCurrentCellOptions As GridListBoxSelectionCurrentCellOptions
    End Class

    Public Class GridTopLevelGroupOptions
        Public Property ShowCaption As Boolean
    End Class

    Public Class GridGroupDropArea
        Public Property DragColumnHeaderText As String
    End Class

    Public Class GridTableControlCellClickEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' This grid is a plain DataGridView and has no grouping engine, so records are never grouped
    ''' and there is no group drop area, unlike the real grouping grid.
    ''' </summary>
    Public Class GridGroupingControl
        Inherits DataGridView

        ' The first conditional format that a row matches colours it.
        Private ReadOnly myFormatos As New Dictionary(Of DataRow, GridConditionalFormatDescriptor)

        Public ReadOnly Property TableDescriptor As New GridTableDescriptor
        Public ReadOnly Property Table As GridTable
        Public ReadOnly Property TableControl As GridTableControl
        Public ReadOnly Property TableOptions As New GridTableOptions
        Public ReadOnly Property TopLevelGroupOptions As New GridTopLevelGroupOptions
        Public ReadOnly Property GridGroupDropArea As New Global.Syncfusion.Windows.Forms.Grid.Grouping.GridGroupDropArea
        Public Property GridVisualStyles As Global.Syncfusion.Windows.Forms.GridVisualStyles
        Public Property EnableAutoSize As Boolean
        Public Property AllowedOptimizations As EngineOptimizations
        ''' <summary>
        ''' Setting ShowGroupDropArea, TopLevelGroupOptions or GridGroupDropArea changes nothing on
        ''' screen, while the real control shows or hides its drag-to-group area.
        ''' </summary>
        Public Property ShowGroupDropArea As Boolean
        Public Property AlphaBlendSelectionColor As Color
        Public Property ShowCurrentCellBorderBehavior As GridShowCurrentCellBorder
        Public Property UseRightToLeftCompatibleTextBox As Boolean
        Public Property VersionInfo As String

        Public Event TableControlCellDoubleClick(ByVal sender As Object, ByVal e As GridTableControlCellClickEventArgs)

        Public Sub New()
            Table = New GridTable(Me)
            TableControl = New GridTableControl With {.Table = Table}
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
        End Sub

        ''' <summary>
        ''' Binding a DataTable starts the column descriptors again from its columns, all visible.
        ''' </summary>
        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(ByVal value As Object)
                TableDescriptor.Columns.Clear()
                TableDescriptor.VisibleColumns.Clear()
                ' The real grid also binds a DataView or other lists. Here the cast accepts only a
                ' DataTable: any other type fails the cast, and Nothing fails on .Columns.
                For Each coluna As DataColumn In CType(value, DataTable).Columns
                    TableDescriptor.Columns.Add(New GridColumnDescriptor With {.Name = coluna.ColumnName})
                    TableDescriptor.VisibleColumns.Add(coluna.ColumnName)
                Next
                MyBase.DataSource = value
            End Set
        End Property

        Public Overrides Sub Refresh()
            Aplica()
            MyBase.Refresh()
        End Sub

        ''' <summary>
        ''' Applies the table and column descriptors and works out which rows each format colours.
        ''' </summary>
        Private Sub Aplica()
            Me.ReadOnly = Not TableDescriptor.AllowEdit
            AllowUserToAddRows = TableDescriptor.AllowNew
            AllowUserToDeleteRows = TableDescriptor.AllowRemove
            For Each coluna As DataGridViewColumn In Columns
                If Not TableDescriptor.Columns.Contains(coluna.DataPropertyName) Then Continue For
                Dim descritor As GridColumnDescriptor = TableDescriptor.Columns(coluna.DataPropertyName)
                Dim estilo As GridStyleInfo = descritor.Appearance.AnyRecordFieldCell
                coluna.Visible = TableDescriptor.VisibleColumns.Contains(descritor.Name)
                If descritor.Width > 0 Then coluna.Width = descritor.Width
                coluna.ReadOnly = descritor.ReadOnly OrElse estilo.ReadOnly
                If estilo.Font.Size > 0 Then
                    coluna.DefaultCellStyle.Font = New Font(Font.FontFamily, estilo.Font.Size, If(estilo.Font.Bold, FontStyle.Bold, FontStyle.Regular))
                End If
                coluna.DefaultCellStyle.Alignment = CType(1 << (4 * estilo.VerticalAlignment + estilo.HorizontalAlignment), DataGridViewContentAlignment)
                coluna.DefaultCellStyle.Format = estilo.Format
                coluna.DefaultCellStyle.WrapMode = If(estilo.WrapText, DataGridViewTriState.True, DataGridViewTriState.False)
            Next

            myFormatos.Clear()
            Dim tabela As DataTable = TryCast(DataSource, DataTable)
            If tabela Is Nothing Then Return
            For Each formato As GridConditionalFormatDescriptor In TableDescriptor.ConditionalFormats
                For Each linha As DataRow In tabela.Select(formato.Expression)
                    If Not myFormatos.ContainsKey(linha) Then myFormatos.Add(linha, formato)
                Next
            Next
        End Sub

        Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            Aplica()
        End Sub

        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If e.RowIndex < 0 OrElse e.RowIndex >= Rows.Count Then Return
            Dim linha As DataRowView = TryCast(Rows(e.RowIndex).DataBoundItem, DataRowView)
            Dim formato As GridConditionalFormatDescriptor = Nothing
            If linha IsNot Nothing AndAlso myFormatos.TryGetValue(linha.Row, formato) Then
                e.CellStyle.BackColor = formato.Appearance.AnyRecordFieldCell.Interior.BackColor
                e.CellStyle.ForeColor = formato.Appearance.AnyRecordFieldCell.TextColor
            End If
        End Sub

        Protected Overrides Sub OnCellDoubleClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            ' These event args carry nothing, while the real ones give the table control and,
            ' through Inner, the row and column that were clicked. Handlers here must read
            ' Table.CurrentRecord instead.
            If e.RowIndex >= 0 Then RaiseEvent TableControlCellDoubleClick(Me, New GridTableControlCellClickEventArgs)
        End Sub

        ' A tick is committed at once, and its row's edit ended, so the bound DataTable holds it.
        Protected Overrides Sub OnCurrentCellDirtyStateChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If e.RowIndex >= 0 AndAlso DataSource IsNot Nothing Then BindingContext(DataSource).EndCurrentEdit()
        End Sub
    End Class

End Namespace
