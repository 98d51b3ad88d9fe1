' Shows the door records for the date chosen in mData in a read-only Syncfusion grouping grid,
' with the rows supplied by PortasServico.Lista. On load, the form's Tag is copied into the
' service's sFicheiroIni before the first DrawGrid call, so the service has that setting before
' any query runs. DrawGrid rebinds the grid and restyles every column each time it runs. It runs
' on load, when the date changes and when IconButton1 is clicked. The column styling looks up
' fields by name, so it expects the list returned by Lista to expose these exact field names.
Imports Syncfusion.Drawing
Public Class FrmPortas
    ''' <summary>
    ''' A single service instance is shared by every handler, so the sFicheiroIni value set on load
    ''' stays in place for all later redraws.
    ''' </summary>
    Private myPortas As New PortasServico

    Private Sub FrmPortas_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This assignment must come before DrawGrid, because DrawGrid's call to Lista is the first
        ' use of the service.
        myPortas.sFicheiroIni = Me.Tag
        DrawGrid()
    End Sub

    ''' <summary>
    ''' Each call binds a fresh list and reapplies every setting, so repeated calls from the three
    ''' handlers leave the grid in the same state apart from the data.
    ''' </summary>
    Private Sub DrawGrid()
        ' One value sets the font size of all ten styled columns, so changing it here resizes them
        ' all together.
        Dim nFontSize As Integer = 12


        With Grelha
            .BorderStyle = BorderStyle.None
            .GridVisualStyles = Syncfusion.Windows.Forms.GridVisualStyles.Office2016Black
            .EnableAutoSize = True
            .AllowedOptimizations = Syncfusion.Grouping.EngineOptimizations.DisableCounters
            .ShowGroupDropArea = False
            .TableOptions.AllowSortColumns = False
            .Table.DefaultRecordRowHeight = 40
            .TableOptions.ListBoxSelectionMode = SelectionMode.One
            .TableOptions.SelectionBackColor = Color.Gray
            ' Adding, editing and removing rows are switched off for the whole table, and each
            ' column is also made read-only below.
            .TableDescriptor.AllowEdit = False
            .TableDescriptor.AllowNew = False
            .TableDescriptor.AllowRemove = False
            .TopLevelGroupOptions.ShowCaption = False
            .GridGroupDropArea.DragColumnHeaderText = "Arraste para aqui para ordenar..."
            .TableOptions.ListBoxSelectionCurrentCellOptions = Syncfusion.Windows.Forms.Grid.Grouping.GridListBoxSelectionCurrentCellOptions.HideCurrentCell

            ' The grid takes the form's background colour, so any area without rows matches the
            ' form.
            .BackColor = Me.BackColor
            ' The rows come from Lista for the picked date and replace whatever was bound before.
            ' The column lookups below run after this line so that they find the descriptors of
            ' the newly bound fields.
            .DataSource = myPortas.Lista(mData.Value)

            ' Nine columns share one layout: 80 wide, right-aligned, vertically centred and
            ' read-only. Together with the 500-wide notes column this gives 9 × 80 + 500 = 1220 in
            ' total width.
            Dim oColumn = .TableDescriptor.Columns("Encomenda")
            oColumn.Width = 80
            oColumn.Appearance.AnyRecordFieldCell.Font.Size = nFontSize
            oColumn.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            oColumn.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            oColumn.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim oColumn1 = .TableDescriptor.Columns("Soleira")
            oColumn1.Width = 80
            oColumn1.Appearance.AnyRecordFieldCell.Font.Size = nFontSize
            oColumn1.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            oColumn1.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            oColumn1.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim oColumn2 = .TableDescriptor.Columns("Porta")
            oColumn2.Width = 80
            oColumn2.Appearance.AnyRecordFieldCell.Font.Size = nFontSize
            oColumn2.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            oColumn2.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            oColumn2.Appearance.AnyRecordFieldCell.ReadOnly = True


            Dim oColumn3 = .TableDescriptor.Columns("AberV_F")
            oColumn3.Width = 80
            oColumn3.Appearance.AnyRecordFieldCell.Font.Size = nFontSize
            oColumn3.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            oColumn3.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            oColumn3.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim oColumn4 = .TableDescriptor.Columns("LargFab")
            oColumn4.Width = 80
            oColumn4.Appearance.AnyRecordFieldCell.Font.Size = nFontSize
            oColumn4.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            oColumn4.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            oColumn4.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim oColumn5 = .TableDescriptor.Columns("Painel 500")
            oColumn5.Width = 80
            oColumn5.Appearance.AnyRecordFieldCell.Font.Size = nFontSize
            oColumn5.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            oColumn5.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            oColumn5.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim oColumn6 = .TableDescriptor.Columns("Painel 600")
            oColumn6.Width = 80
            oColumn6.Appearance.AnyRecordFieldCell.Font.Size = nFontSize
            oColumn6.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            oColumn6.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            oColumn6.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim oColumn7 = .TableDescriptor.Columns("Painel")
            oColumn7.Width = 80
            oColumn7.Appearance.AnyRecordFieldCell.Font.Size = nFontSize
            oColumn7.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            oColumn7.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            oColumn7.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim oColumn8 = .TableDescriptor.Columns("Ral")
            oColumn8.Width = 80
            oColumn8.Appearance.AnyRecordFieldCell.Font.Size = nFontSize
            oColumn8.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            oColumn8.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            oColumn8.Appearance.AnyRecordFieldCell.ReadOnly = True


            ' The notes column is the only one that is left-aligned and wraps its text, so long
            ' remarks stay within its 500 width instead of being cut off on one line.
            Dim oColumn9 = .TableDescriptor.Columns("Observações")
            oColumn9.Width = 500
            oColumn9.Appearance.AnyRecordFieldCell.Font.Size = nFontSize
            oColumn9.Appearance.AnyRecordFieldCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Left
            oColumn9.Appearance.AnyRecordFieldCell.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
            oColumn9.Appearance.AnyRecordFieldCell.WrapText = True
            oColumn9.Appearance.AnyRecordFieldCell.ReadOnly = True


            ' Repaints the grid so the new rows and column settings show at once.
            .Refresh()
        End With

    End Sub

    ''' <summary>
    ''' Each new date runs the query again, so the grid only ever shows rows for the date currently
    ''' selected.
    ''' </summary>
    Private Sub mData_ValueChanged(sender As Object, e As EventArgs) Handles mData.ValueChanged
        DrawGrid()
    End Sub

    ''' <summary>
    ''' Runs the query again for the date already selected, which picks up records that changed
    ''' since the last draw without having to change the date.
    ''' </summary>
    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        DrawGrid()
    End Sub
End Class
