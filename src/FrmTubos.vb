''' <summary>
''' Shows the records that myTubos.Lista returns for the current mData value in a Syncfusion
''' grouping grid, and lets the user tick the Enviado column. For each ticked row, it passes the
''' row's Id to Marca. Every load goes through DrawGrid: form load, each change of mData and
''' IconButton1 all call it, and each call rebinds the DataSource and then reapplies the column
''' settings. The form's Tag is copied into sFicheiroIni before the first DrawGrid call, so the
''' first Lista call already sees it. bt_Processar reads the ticks straight from the bound
''' DataTable.
''' </summary>
Public Class FrmTubos
    ''' <summary>
    ''' A single instance lives for the whole form, so the sFicheiroIni value set on load stays in
    ''' place for every later Lista and Marca call.
    ''' </summary>
    Private myTubos As New PadieirasTubos

    Private Sub FrmTubos_Load(sender As Object, e As EventArgs) Handles Me.Load
        '
        myTubos.sFicheiroIni = Tag
        DrawGrid()
        '
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the table for the current mData value, then applies the column layout
    ''' again after that new binding.
    ''' </summary>
    Private Sub DrawGrid()
        '
        Dim tamTexto As Integer = 10
        With Grelha
            .BorderStyle = BorderStyle.None
            .GridVisualStyles = Syncfusion.Windows.Forms.GridVisualStyles.Office2016Black
            .EnableAutoSize = True
            .AllowedOptimizations = Syncfusion.Grouping.EngineOptimizations.DisableCounters
            .ShowGroupDropArea = False
            .TableOptions.AllowSortColumns = False                  ' Desativar Ordenação das Colunas
            .Table.DefaultRecordRowHeight = 40                      ' Altura das Linhas da Grelha
            .TableOptions.ListBoxSelectionMode = SelectionMode.One  ' Uma unica linha seleccionada
            .TableOptions.SelectionBackColor = Color.Gray           ' Mantem a cor de fundo do registo seleccionado
            .TableDescriptor.AllowEdit = True                       ' permitir editar
            .TableDescriptor.AllowNew = False                       ' permitir adicionar novos registos
            .TableDescriptor.AllowRemove = False                    ' permitir apagar registos
            .TopLevelGroupOptions.ShowCaption = False               ' Mostrar caption do campo em cima de cada grupo
            .GridGroupDropArea.DragColumnHeaderText = "Arraste para aqui para ordenar..."
            '
            .BackColor = BackColor
            ' bt_Processar later casts this same DataSource back to DataTable, so Lista has to
            ' return a DataTable for processing to work.
            .DataSource = myTubos.Lista(mData.Value)
            '
            .TableDescriptor.VisibleColumns.Remove("Id")
            '
            'Colunas GRID
            Dim col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor = .TableDescriptor.Columns("Carga")
            ' The names looked up here must exactly match the column names in the table from
            ' Lista, accents included. Id is only hidden from view, so each DataRow still carries
            ' it for Marca.
            col.Width = 80
            col.Appearance.AnyRecordFieldCell.Font.Size = tamTexto
            col.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
            col.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            ' These descriptive cells are locked even though the table descriptor allows editing.
            col.Appearance.AnyRecordFieldCell.ReadOnly = True
            '
            col = .TableDescriptor.Columns("Encomenda")
            col.Width = 80
            col.Appearance.AnyRecordFieldCell.Font.Size = tamTexto
            col.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
            col.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            col.Appearance.AnyRecordFieldCell.ReadOnly = True
            '
            col = .TableDescriptor.Columns("Tipo")
            col.Width = 80
            col.Appearance.AnyRecordFieldCell.Font.Size = tamTexto
            col.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
            col.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            col.Appearance.AnyRecordFieldCell.ReadOnly = True
            '
            col = .TableDescriptor.Columns("Descrição")
            col.Width = 300
            col.Appearance.AnyRecordFieldCell.Font.Size = tamTexto
            col.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Left
            col.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            col.Appearance.AnyRecordFieldCell.ReadOnly = True
            '
            col = .TableDescriptor.Columns("Painel")
            col.Width = 80
            col.Appearance.AnyRecordFieldCell.Font.Size = tamTexto
            col.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
            col.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            col.Appearance.AnyRecordFieldCell.ReadOnly = True
            '
            col = .TableDescriptor.Columns("Cliente")
            col.Width = 80
            col.Appearance.AnyRecordFieldCell.Font.Size = tamTexto
            col.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
            col.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            col.Appearance.AnyRecordFieldCell.ReadOnly = True
            '
            col = .TableDescriptor.Columns("Enviado")
            ' Enviado is the only column left editable. Its ticks are written into the bound
            ' DataTable, which is where bt_Processar reads them.
            col.ReadOnly = False
            col.Width = 100
            col.Appearance.AnyRecordFieldCell.Font.Size = tamTexto
            col.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
            col.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            '
            .Refresh()
        End With
        '
    End Sub

    ''' <summary>
    ''' Every new mData value reloads the grid through DrawGrid.
    ''' </summary>
    Private Sub mData_ValueChanged(sender As Object, e As EventArgs) Handles mData.ValueChanged
        '
        DrawGrid()
        '
    End Sub

    Private Sub bt_Processar_Click(sender As Object, e As EventArgs) Handles bt_Processar.Click
        ' The form is disabled during the loop so a date change or refresh cannot replace the
        ' DataSource mid-loop, and enabled again even if the loop throws.
        Me.Enabled = False
        '
        Dim Dt As DataTable = Grelha.DataSource
        ' "Id", "Carga",  "Encomenda",  "Tipo", "Descrição"  , "Painel",   "Cliente", "Enviado"
        Try
            ' Rows are walked in table order, and only rows whose Enviado is True reach Marca. For
            ' example, with three rows where only the second is ticked, Marca runs once, with that
            ' row's Id.
            For Each Linha As DataRow In Dt.Rows
                If Linha.Item("Enviado") = True Then
                    ' Id comes from the hidden column. The grid is not reloaded afterwards, so it
                    ' shows the same rows until DrawGrid runs again.
                    myTubos.Marca(Linha("Id"))
                Else
                    'Não Preparar Nada
                End If
            Next
        Finally
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Manual reload of the grid for the current mData value, through the same path used on load.
    ''' </summary>
    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        DrawGrid()
    End Sub

    Private Sub FrmTubos_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    End Sub

End Class
