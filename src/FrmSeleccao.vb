''' <summary>
''' Shows the records that Seleccionar.Carrega returns for the date in mData, lets the user tick
''' rows in the single editable column, and on bt_Processar sends each ticked row's three hidden key
''' values to Seleccionar.Update before reloading. Load sets the date and builds the grid. Later
''' date changes rebuild it, with myLoading keeping Load from drawing it twice. Each Seleccionar is
''' built from the form's Tag, so Tag must hold the value for sFicheiroIni before the form loads.
''' The click handler casts the grid's DataSource back to DataTable, so it depends on Carrega
''' returning one.
''' </summary>
Public Class FrmSeleccao
    ''' <summary>
    ''' True only while the Load handler runs, so setting mData.Value there does not also rebuild
    ''' the grid through mData_ValueChanged.
    ''' </summary>
    Dim myLoading As Boolean = False

    Private Sub FrmSeleccao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        myLoading = True
        ' Changing the value can raise ValueChanged, which the flag set above turns into a no-op.
        mData.Value = Now
        Call DrawGrid()
        myLoading = False
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh result of Carrega for the chosen date and reapplies every layout
    ''' setting. It is called on load, on each later date change and after processing, and each call
    ''' replaces the previously bound table and its ticks.
    ''' </summary>
    Private Sub DrawGrid()
        Dim mySeleccionar As New Seleccionar With {.sFicheiroIni = Me.Tag}
        ' Font size shared by all seven configured columns.
        Dim dFonte As Integer = 10

        With Grelha
            .BorderStyle = System.Windows.Forms.BorderStyle.None
            .GridVisualStyles = Syncfusion.Windows.Forms.GridVisualStyles.Office2016Colorful
            .EnableAutoSize = True
            .AllowedOptimizations = Syncfusion.Grouping.EngineOptimizations.DisableCounters
            .ShowGroupDropArea = False
            .TableOptions.AllowSortColumns = False
            .Table.DefaultRecordRowHeight = 40
            .TableOptions.ListBoxSelectionMode = SelectionMode.One
            .TableOptions.SelectionBackColor = Color.Gray
            .TableDescriptor.AllowEdit = True
            .TableDescriptor.AllowNew = False
            .TableDescriptor.AllowRemove = False
            .TopLevelGroupOptions.ShowCaption = False
            .GridGroupDropArea.DragColumnHeaderText = "Arraste para aqui para ordenar..."
            .BackColor = BackColor
            ' The source is bound before the column settings below because they look columns up by
            ' name in the descriptor built from it. Every name used below must therefore exist in
            ' the returned table.
            .DataSource = mySeleccionar.Carrega(mData.Value)

            ' The key columns stay in the data but are hidden from view, since bt_Processar_Click
            ' reads them from each row to identify the record to update.
            .TableDescriptor.VisibleColumns.Remove("SerieOF")
            .TableDescriptor.VisibleColumns.Remove("NoOF")
            .TableDescriptor.VisibleColumns.Remove("AnoOF")

            With .TableDescriptor.Columns("Of")
                .ReadOnly = True
                .Width = 100
                .Appearance.AnyRecordFieldCell.Font.Size = dFonte
                .Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
                .Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            End With

            With .TableDescriptor.Columns("Código")
                .ReadOnly = True
                .Width = 100
                .Appearance.AnyRecordFieldCell.Font.Size = dFonte
                .Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
                .Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            End With

            With .TableDescriptor.Columns("Descrição")
                .ReadOnly = True
                .Width = 400
                .Appearance.AnyRecordFieldCell.Font.Size = dFonte
                .Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Left
                .Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            End With

            With .TableDescriptor.Columns("Quantidade")
                .ReadOnly = True
                .Width = 100
                ' With "###", whole quantities show without leading zeros, and a quantity of zero
                ' shows as an empty cell.
                .Appearance.AnyRecordFieldCell.Format = "###"
                .Appearance.AnyRecordFieldCell.Font.Size = dFonte
                .Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
                .Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            End With

            With .TableDescriptor.Columns("PP")
                .ReadOnly = True
                .Width = 100
                .Appearance.AnyRecordFieldCell.Font.Size = dFonte
                .Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
                .Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            End With

            With .TableDescriptor.Columns("Documentos")
                .ReadOnly = True
                .Width = 150
                .Appearance.AnyRecordFieldCell.Font.Size = dFonte
                .Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
                .Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            End With

            ' This is the only column left writable, and the descriptor's AllowEdit lets the ticks
            ' reach the bound rows that bt_Processar_Click reads.
            With .TableDescriptor.Columns("Selecionado")
                .ReadOnly = False
                .Width = 100
                .Appearance.AnyRecordFieldCell.Font.Size = dFonte
                .Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
                .Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            End With

            .Refresh()
        End With
    End Sub

    Private Sub mData_ValueChanged(sender As Object, e As EventArgs) Handles mData.ValueChanged
        ' Load draws the grid itself right after setting the date, so the rebuild is skipped while
        ' it runs.
        If myLoading = False Then
            Call DrawGrid()
        End If
    End Sub

    Private Sub bt_Processar_Click(sender As Object, e As EventArgs) Handles bt_Processar.Click
        ' Disabled so the user cannot change the date or click again while orders are being
        ' marked, and enabled again even if the marking or the reload throws.
        Me.Enabled = False
        Dim mySeleccionar As New Seleccionar With {.sFicheiroIni = Me.Tag}

        ' Reads the same table DrawGrid bound, so the ticks made in the grid are visible here as
        ' row values.
        Dim dt As DataTable = CType(Grelha.DataSource, DataTable)
        Try
            For Each Row As DataRow In dt.Rows
                If Row("Selecionado") = True Then
                    ' The key values are converted to Integer before being passed, one Update call
                    ' per ticked row, in table order.
                    mySeleccionar.Update(CInt(Row("SerieOF")), CInt(Row("NoOF")), CInt(Row("AnoOF")))
                End If
            Next
            ' Reloads for the same date so the grid shows what Carrega returns after the updates.
            Call DrawGrid()
        Finally
            Me.Enabled = True
        End Try
    End Sub
End Class
