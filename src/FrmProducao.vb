' Lists the production orders for the date in mData and lets an operator open one, view its
' Crystal report or attached PDF, optionally print its label, and record its stage.
' Double-clicking a grid row asks Fabrico whether the order is free, then Cristal_Act builds the
' report through Mapa, marks the order in use and copies its keys into the EmUso_ fields.
' bt_Terminar records the stage through Fabrico_Update and Fabrico_UltimaEtapa and clears both key
' sets. The form's Tag must already hold the ini file path before Load runs, because Mapa,
' Fabrico, Anexos, the label printer and the ini reader all read it. Closing the form clears the
' in-use mark for whatever the EmUso_ fields still hold.
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Drawing
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping
Public Class FrmProducao

    ''' <summary>
    ''' Shared data helper for listing, locking, marking in use and recording stages; it gets the
    ''' ini path from Tag in Load.
    ''' </summary>
    Dim myFab As New Fabrico
    ''' <summary>
    ''' Keys of the order currently marked in use, set only after Cristal_Act has shown its report;
    ''' labels, PDFs and the in-use release all read these rather than PP, AnoPP and NoOf.
    ''' </summary>
    Dim EmUso_PP As Integer
    Dim EmUso_AnoPP As Integer
    Dim EmUso_NoOF As Integer

    ''' <summary>
    ''' Keys of the most recently picked row; PicaGrelha sets them on each double-click, even when
    ''' the order turns out to be busy.
    ''' </summary>
    Dim PP As Integer = 0
    Dim AnoPP As Integer = 0
    Dim NoOf As Integer = 0
    Dim AnoOf As Integer = 0
    ''' <summary>
    ''' Label mode from the ini file: 0 hides the label button, 2 also prints automatically on
    ''' bt_Terminar, and any other value only shows the button.
    ''' </summary>
    Dim iImprimeEtiquetas As Integer = 0

    ''' <summary>
    ''' Report builder created in Load; Refresh loads one order's report before the viewer is given
    ''' its ReportDocument.
    ''' </summary>
    Dim mymapa As Mapa

#Region "BOTOES"
    Private Sub bt_Etiquetas_Click(sender As System.Object, e As System.EventArgs) Handles bt_Etiquetas.Click
        EtiquetaPrint()
    End Sub
    ''' <summary>
    ''' Toggles between the attachment PDF and the report viewer, hiding Bt_PDF while the switch
    ''' runs.
    ''' </summary>
    Private Sub Bt_PDF_Click(sender As System.Object, e As System.EventArgs) Handles Bt_PDF.Click
        ' MOSTRA PDF DO ANEXO
        Bt_PDF.Visible = False
        ' A visible PDF means the user is going back, so the report viewer returns and the grid
        ' stays hidden.
        If PdfVisu.Visible = True Then
            PdfVisu.Visible = False
            Grelha.Visible = False
            Grelha.BringToFront()
            Visu.Visible = True
        Else
            Visu.Visible = False
            Grelha.Visible = False
            Dim oanx As New Anexos
            oanx.sFicheiroIni = Me.Tag

            ' The attachment is looked up by the in-use keys, in year, order, plan order, and the
            ' returned path is loaded straight into PdfVisu.
            Dim NomeFile As String = oanx.MostraAnexo(EmUso_AnoPP, EmUso_NoOF, EmUso_PP)
            Dim ofrm As New FormPDF
            ofrm.sFile = NomeFile
            PdfVisu.Load(NomeFile)
            PdfVisu.Visible = True
            PdfVisu.BringToFront()
        End If
        ' Focus goes back to bt_Terminar so that finishing the order stays one step away.
        Bt_PDF.Visible = True
        bt_Terminar.Select()
    End Sub
#Region "BOTÔES Não utilizados"
    Private Sub bt_Processar_Click(sender As System.Object, e As System.EventArgs)
        If PP > 0 And AnoPP > 0 And NoOf > 0 Then
            myFab.Fabrico_Update(PP, AnoPP, NoOf)
            myFab.Fabrico_UltimaEtapa(NoOf, AnoOf)
            DrawGrid()
            ' Reinicia os valores
            EmUso_PP = 0
            EmUso_AnoPP = 0
            EmUso_NoOF = 0

        End If
    End Sub
    Private Sub bt_Remover_Click(sender As System.Object, e As System.EventArgs)
        ' REMOVER EM USO APENAS
        If PP > 0 And AnoPP > 0 And NoOf > 0 Then
            myFab.Fabrico_Update(PP, AnoPP, NoOf)
            DrawGrid()
        End If
    End Sub
#End Region

    Private Sub bt_Terminar_Click(sender As System.Object, e As System.EventArgs) Handles bt_Terminar.Click
        bt_Terminar.Enabled = False
        ' Nothing is recorded until a row has been picked, since all three keys start at zero and
        ' go back to zero once its stage is recorded.
        If PP > 0 And AnoPP > 0 And NoOf > 0 Then
            ' The label is printed before the stage is recorded and before the EmUso_ keys are
            ' zeroed, because EtiquetaPrint reads them.
            If bt_Etiquetas.Tag = "2" Then EtiquetaPrint()
            myFab.Fabrico_Update(PP, AnoPP, NoOf)

            ' The stage is closed by the order number and its year, while Fabrico_Update uses the
            ' plan keys.
            myFab.Fabrico_UltimaEtapa(NoOf, AnoOf)

            Visu.ReportSource = Nothing
            ' Reinicia os valores, as at load: a second press records nothing for this order, and
            ' opening the next one or closing the form does not release it again.
            PP = 0
            AnoPP = 0
            NoOf = 0
            EmUso_PP = 0
            EmUso_AnoPP = 0
            EmUso_NoOF = 0
            Bt_PDF.Visible = False
        End If
        ' Whether or not anything was recorded, both viewers are hidden and pushed back so the
        ' grid comes to the front.
        PdfVisu.Visible = False
        PdfVisu.SendToBack()
        Visu.Visible = False
        Visu.SendToBack()
        Grelha.BringToFront()
        bt_Terminar.Enabled = True
    End Sub
    Private Sub btMostraPDF_Click(sender As System.Object, e As System.EventArgs)

        Bt_PDF.Visible = False
        If PdfVisu.Visible = True Then
            PdfVisu.Visible = False
            Grelha.Visible = False
            Grelha.BringToFront()
            Visu.Visible = True
        Else
            Visu.Visible = False
            Grelha.Visible = False

            Dim oanx As New Anexos
            oanx.sFicheiroIni = Me.Tag

            Dim NomeFile As String = oanx.MostraAnexo(EmUso_AnoPP, EmUso_NoOF, EmUso_PP)
            Dim ofrm As New FormPDF
            ofrm.sFile = NomeFile
            PdfVisu.Load(NomeFile)
            PdfVisu.Visible = True
        End If
        Bt_PDF.Visible = True
        bt_Terminar.Select()
    End Sub
    ''' <summary>
    ''' Prints the label for the order in use, passing the year, plan number and order number as
    ''' strings; any failure is reported in a message box rather than thrown.
    ''' </summary>
    Private Sub EtiquetaPrint()

        ' The grid is hidden first, so a label press also leaves the list closed.
        Grelha.Visible = False

        ' IMPRIME ETIQUETA
        Dim oEtiq As New PELMENIX_PrintEtiq.Etiqueta
        oEtiq.FicheiroIni = Me.Tag.ToString()

        Try
            With oEtiq
                .ImprimeEtiqueta(EmUso_AnoPP.ToString, EmUso_PP.ToString, EmUso_NoOF.ToString)
            End With
        Catch ex As Exception
            MsgBox("Não foi possivel imprimir a etiqueta !", MsgBoxStyle.Critical, "")
        End Try

        oEtiq = Nothing
    End Sub
    ''' <summary>
    ''' Clears any shown report, reloads the grid for the current date, then toggles the list and
    ''' swaps the button caption to match.
    ''' </summary>
    Private Sub btLista_Click(sender As System.Object, e As System.EventArgs) Handles btLista.Click

        If Not IsNothing(Visu.ReportSource) Then
            Visu.ReportSource = Nothing
            PdfVisu.Visible = False
            PdfVisu.SendToBack()
        End If
        ' The grid is rebuilt on every toggle, so the list shows fresh data each time it opens.
        DrawGrid()

        If Grelha.Visible Then
            Visu.BringToFront()
            Grelha.Visible = False
            btLista.Text = "Mostra Lista"
        Else
            Grelha.BringToFront()
            Grelha.Visible = True
            btLista.Text = "Esconde Lista"
        End If
    End Sub

#End Region

#Region "CRISTAL"
    ''' <summary>
    ''' Shows the report for the grid's current record and moves the in-use mark onto it; reached
    ''' only from PicaGrelha after Fabrico_isItFree succeeds.
    ''' </summary>
    Private Sub Cristal_Act()
        Dim currentRecord As Syncfusion.Grouping.Record = Grelha.TableControl.Table.CurrentRecord

        'Verifica se existe registo activo na grelha
        If currentRecord Is Nothing Then Return

        'Se o registo activo estiver em uso, retira
        If Integer.Parse(currentRecord.GetValue("PPNumero").ToString) = EmUso_PP And Integer.Parse(currentRecord.GetValue("PPAno").ToString) = EmUso_AnoPP And
            Integer.Parse(currentRecord.GetValue("NumeroOf").ToString) = EmUso_NoOF Then

            ' Picking the order that is already in use changes nothing, so its report is not
            ' rebuilt and its mark is not cleared and reset.
            Return
        End If

        'desmarcar ultima pick em Uso
        myFab.DesmarcarEmUso(EmUso_PP, EmUso_AnoPP, EmUso_NoOF)

        ' The hidden key columns are still read from the record, since DrawGrid only removes them
        ' from VisibleColumns.
        PP = Integer.Parse(currentRecord.GetValue("PPNumero").ToString)
        AnoPP = Integer.Parse(currentRecord.GetValue("PPAno").ToString)
        NoOf = Integer.Parse(currentRecord.GetValue("NumeroOf").ToString)
        AnoOf = Integer.Parse(currentRecord.GetValue("AnoOF").ToString)

        If IsNothing(Visu) Then
            Visu = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        End If
        ' The report is refreshed for the new keys before it is assigned, so the viewer never
        ' shows the previous order's data with the new keys.
        mymapa.Refresh(PP, AnoPP, NoOf)
        Visu.Visible = True
        Try
            Visu.EnableDrillDown = False
            ' Turning the toolbar off here overrides DrawCristal's setting until the next date
            ' change calls DrawCristal again.
            Visu.DisplayToolbar = False
            Visu.RefreshReport()
            Visu.ReportSource = mymapa.ReportDocument
            Visu.RefreshReport()
            Visu.Zoom(2)
            ' Marking in use and updating the EmUso_ keys happen only after the report loaded
            ' without an exception; on failure the old EmUso_ keys stay, even though the previous
            ' mark was already cleared above.
            myFab.MarcarEmUso(PP, AnoPP, NoOf)
            EmUso_PP = PP
            EmUso_AnoPP = AnoPP
            EmUso_NoOF = NoOf
            bt_Terminar.Select()

        Catch ex As Exception
            MsgBox("Erro ao visualizar o mapa !" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try

        ' The PDF button appears only when Fabrico reports an attachment for the order just shown.
        Bt_PDF.Visible = myFab.TemAnexo
        ' Aciona Visão Cristal
        Visu.BringToFront()
        Visu.Visible = True
        bt_Terminar.Select()
    End Sub
    ''' <summary>
    ''' Sets the viewer's look: zoom and toolbar on, every other toolbar button off; Load and each
    ''' date change call it.
    ''' </summary>
    Private Sub DrawCristal()
        If Not IsNothing(Visu) Then
            With Visu
                .BorderStyle = BorderStyle.None
                .DisplayToolbar = True
                .ShowCloseButton = False
                .ShowCopyButton = False
                .ShowExportButton = False
                .ShowLogo = False
                .ShowPageNavigateButtons = False
                .ShowPrintButton = False
                .ShowRefreshButton = False
                .ShowZoomButton = True
                .Zoom(2)
                .Visible = True
            End With
        End If
    End Sub
    ''' <summary>
    ''' Focus goes back to bt_Terminar each time the pointer leaves the report.
    ''' </summary>
    Private Sub visu_MouseLeave(sender As Object, e As System.EventArgs) Handles Visu.MouseLeave
        MyBase.Select()
        bt_Terminar.Select()
    End Sub
#End Region

#Region "GRELHAS"
    ''' <summary>
    ''' Loads the orders for mData's date into Grelha, colours rows by urgency, hides the key
    ''' columns and styles the visible ones; the grid is brought in front of both viewers.
    ''' </summary>
    Private Sub DrawGrid()
        Dim TAMANHO_LETRA As Integer = 10
        With Grelha
            .BringToFront()
            PdfVisu.SendToBack()
            If Not IsNothing(Visu) Then
                Visu.SendToBack()
            End If
            .Width = 400

            .BorderStyle = BorderStyle.None

            .GridVisualStyles = GridVisualStyles.Office2016Black
            .EnableAutoSize = True
            .AllowedOptimizations = Syncfusion.Grouping.EngineOptimizations.DisableCounters
            .ShowGroupDropArea = False
            .TableOptions.AllowSortColumns = False

            .Table.DefaultRecordRowHeight = 40

            .TableOptions.ListBoxSelectionMode = SelectionMode.One
            .TableOptions.SelectionBackColor = Color.Gray

            Dim conditionalFormat1 As New Syncfusion.Windows.Forms.Grid.Grouping.GridConditionalFormatDescriptor()
            conditionalFormat1.Appearance.AnyRecordFieldCell.Interior = New BrushInfo(Color.Red)
            conditionalFormat1.Appearance.AnyRecordFieldCell.TextColor = Color.White

            ' Rows with QF at zero or below, or flagged Urgente, turn red; for example QF of 0 or
            ' QF of 5 with Urgente 1 both match.
            conditionalFormat1.Expression = "[QF] <=0 or [Urgente]=1"
            conditionalFormat1.Name = "Ultrapassados"
            .TableDescriptor.ConditionalFormats.Add(conditionalFormat1)

            Dim conditionalFormat2 As New Syncfusion.Windows.Forms.Grid.Grouping.GridConditionalFormatDescriptor()
            conditionalFormat2.Appearance.AnyRecordFieldCell.Interior = New BrushInfo(Color.Yellow)
            conditionalFormat2.Appearance.AnyRecordFieldCell.TextColor = Color.Red
            ' Rows with QF exactly 1 turn yellow; if such a row is also Urgente it matches this
            ' rule and the red one.
            conditionalFormat2.Expression = "[QF] =1"
            conditionalFormat2.Name = "N0 Dia"
            .TableDescriptor.ConditionalFormats.Add(conditionalFormat2)

            Dim conditionalFormat3 As New Syncfusion.Windows.Forms.Grid.Grouping.GridConditionalFormatDescriptor()
            conditionalFormat3.Appearance.AnyRecordFieldCell.Interior = New BrushInfo(Color.Green)

            conditionalFormat3.Appearance.AnyRecordFieldCell.TextColor = Color.White
            ' Any QF above 1, such as 2, turns the row green, unless the red rule also matches
            ' because of Urgente.
            conditionalFormat3.Expression = "[QF] > 1"
            conditionalFormat3.Name = "NaoUrgentes"
            .TableDescriptor.ConditionalFormats.Add(conditionalFormat3)

            .TableDescriptor.AllowEdit = False
            .TableDescriptor.AllowNew = False
            .TableDescriptor.AllowRemove = False

            .TopLevelGroupOptions.ShowCaption = False
            .GridGroupDropArea.DragColumnHeaderText = "Arraste para aqui para ordenar..."
            .TableOptions.ListBoxSelectionCurrentCellOptions = GridListBoxSelectionCurrentCellOptions.HideCurrentCell

            .BackColor = Me.BackColor
            ' The data source is set after the formats are added, and the column changes below
            ' need its columns to exist.
            Grelha.DataSource = myFab.Fabrico_Lista(mData.Value)

            ' These columns leave the display but stay in each record, so the keys, the urgency
            ' flag and QF remain readable by PicaGrelha, Cristal_Act and the conditional formats.
            .TableDescriptor.VisibleColumns.Remove("PPNumero")
            .TableDescriptor.VisibleColumns.Remove("PPAno")
            .TableDescriptor.VisibleColumns.Remove("NumeroOf")
            .TableDescriptor.VisibleColumns.Remove("AnoOF")
            .TableDescriptor.VisibleColumns.Remove("Código")
            .TableDescriptor.VisibleColumns.Remove("Descrição")
            .TableDescriptor.VisibleColumns.Remove("PP")
            .TableDescriptor.VisibleColumns.Remove("Urgente")
            .TableDescriptor.VisibleColumns.Remove("QF")

            Dim DC1 As GridColumnDescriptor = .TableDescriptor.Columns("Of")
            DC1.Appearance.AnyRecordFieldCell.Font.Size = TAMANHO_LETRA
            DC1.Appearance.AnyRecordFieldCell.Font.Bold = True
            DC1.Appearance.AnyRecordFieldCell.HorizontalAlignment = GridHorizontalAlignment.Center
            DC1.Appearance.AnyRecordFieldCell.VerticalAlignment = GridVerticalAlignment.Middle
            DC1.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim DC2 As GridColumnDescriptor = .TableDescriptor.Columns("Código")
            DC2.Width = 80
            DC2.Appearance.AnyRecordFieldCell.Font.Size = TAMANHO_LETRA
            DC2.Appearance.AnyRecordFieldCell.HorizontalAlignment = GridHorizontalAlignment.Center
            DC2.Appearance.AnyRecordFieldCell.VerticalAlignment = GridVerticalAlignment.Middle
            DC2.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim DC3 As GridColumnDescriptor = .TableDescriptor.Columns("Descrição")
            DC3.Width = 300
            DC3.Appearance.AnyRecordFieldCell.Font.Size = TAMANHO_LETRA
            DC3.Appearance.AnyRecordFieldCell.HorizontalAlignment = GridHorizontalAlignment.Left
            DC3.Appearance.AnyRecordFieldCell.VerticalAlignment = GridVerticalAlignment.Middle
            DC3.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim DC4 As GridColumnDescriptor = .TableDescriptor.Columns("Qtd")
            DC4.Width = 50
            ' The "###" format shows whole numbers without thousand separators and shows nothing
            ' for zero.
            DC4.Appearance.AnyRecordFieldCell.Format = "###"
            DC4.Appearance.AnyRecordFieldCell.Font.Size = TAMANHO_LETRA
            DC4.Appearance.AnyRecordFieldCell.Font.Bold = True
            DC4.Appearance.AnyRecordFieldCell.HorizontalAlignment = GridHorizontalAlignment.Right
            DC4.Appearance.AnyRecordFieldCell.VerticalAlignment = GridVerticalAlignment.Middle
            DC4.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim DC5 As GridColumnDescriptor = .TableDescriptor.Columns("PP")
            DC5.Width = 80
            DC5.Appearance.AnyRecordFieldCell.Font.Size = TAMANHO_LETRA
            DC5.Appearance.AnyRecordFieldCell.HorizontalAlignment = GridHorizontalAlignment.Center
            DC5.Appearance.AnyRecordFieldCell.VerticalAlignment = GridVerticalAlignment.Middle
            DC5.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim DC6 As GridColumnDescriptor = .TableDescriptor.Columns("Data Carga")
            DC6.Width = 100
            DC6.Appearance.AnyRecordFieldCell.Font.Size = TAMANHO_LETRA
            DC6.Appearance.AnyRecordFieldCell.Font.Bold = True
            DC6.Appearance.AnyRecordFieldCell.HorizontalAlignment = GridHorizontalAlignment.Center
            DC6.Appearance.AnyRecordFieldCell.VerticalAlignment = GridVerticalAlignment.Middle
            DC6.Appearance.AnyRecordFieldCell.ReadOnly = True
            DC6.Appearance.AnyRecordFieldCell.Format = "dd-MM-yyyy"

            Dim DC7 As GridColumnDescriptor = .TableDescriptor.Columns("Carga")
            DC7.Width = 135
            DC7.Appearance.AnyRecordFieldCell.Font.Size = TAMANHO_LETRA
            DC7.Appearance.AnyRecordFieldCell.HorizontalAlignment = GridHorizontalAlignment.Left
            DC7.Appearance.AnyRecordFieldCell.VerticalAlignment = GridVerticalAlignment.Middle
            DC7.Appearance.AnyRecordFieldCell.WrapText = True
            DC7.Appearance.AnyRecordFieldCell.ReadOnly = True

            Dim DC8 As GridColumnDescriptor = .TableDescriptor.Columns("QF")
            DC8.Width = 135
            DC8.Appearance.AnyRecordFieldCell.Font.Size = TAMANHO_LETRA
            DC8.Appearance.AnyRecordFieldCell.HorizontalAlignment = GridHorizontalAlignment.Left
            DC8.Appearance.AnyRecordFieldCell.VerticalAlignment = GridVerticalAlignment.Middle
            DC8.Appearance.AnyRecordFieldCell.WrapText = True
            DC8.Appearance.AnyRecordFieldCell.ReadOnly = True

            .Refresh()
        End With
    End Sub
    ''' <summary>
    ''' On a double-click, reads the plan keys of the current row and opens it only if
    ''' Fabrico_isItFree says no other station holds it; otherwise a message says it is being made
    ''' elsewhere.
    ''' </summary>
    Private Sub PicaGrelha(sender As Object, e As GridTableControlCellClickEventArgs) Handles Grelha.TableControlCellDoubleClick
        ' CURRENT RECORD
        Dim currentRecord As Syncfusion.Grouping.Record = Grelha.TableControl.Table.CurrentRecord
        'Verifica se existe registo activo na grelha
        If currentRecord Is Nothing Then Exit Sub

        PP = Integer.Parse(currentRecord.GetValue("PPNumero").ToString)
        AnoPP = Integer.Parse(currentRecord.GetValue("PPAno").ToString)
        NoOf = Integer.Parse(currentRecord.GetValue("NumeroOf").ToString)

        If myFab.Fabrico_isItFree(PP, AnoPP, NoOf) Then
            Cristal_Act()
            ' Once the report is shown the list is hidden, and the caption is set so btLista will
            ' reopen it.
            btLista.Text = "Mostra Lista"
            Grelha.Visible = False
        Else
            MsgBox("Em fabrico num outo posto!", MsgBoxStyle.Critical, "")
        End If
        bt_Terminar.Select()
    End Sub
#End Region

#Region "PADRÃO"
    ''' <summary>
    ''' Clears the in-use mark with whatever the EmUso_ fields still hold, which is zero once
    ''' bt_Terminar has recorded the order.
    ''' </summary>
    Private Sub FrmProducao_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        myFab.DesmarcarEmUso(EmUso_PP, EmUso_AnoPP, EmUso_NoOF)
    End Sub

    Private Sub FrmProducao_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim oSplash As New SplashScreen
        oSplash.Show()
        ' The Mapa is built while the splash screen is shown, because creating the report builder
        ' is the slow step of loading.
        mymapa = New Mapa(Me.Tag)
        oSplash.Close()
        myFab.sFicheiroIni = Me.Tag

        ' The grid is not drawn here; it first appears when mData's value changes or btLista is
        ' pressed.
        DrawCristal()

        Etiquetas_Estado()

        Topo.Height = 50
        PanelVisu.Visible = True
        mData.Select()
    End Sub
    Private Sub FormataPDF()
        With PdfVisu
            .Visible = False
            .ShowToolBar = False
        End With
    End Sub

    ''' <summary>
    ''' Reads the Imprime value under the Etiquetas section and sets the label button's visibility
    ''' and Tag.
    ''' </summary>
    Private Sub Etiquetas_Estado()
        Dim oi As New INFisi_21_ini.ini
        oi.FicheiroIni = Me.Tag

        ' Val turns a missing or non-numeric value into 0, which hides the button; for example "2"
        ' gives 2, so the button shows with Tag "2".
        iImprimeEtiquetas = Val(oi.Ler("Etiquetas", "Imprime", False))
        oi = Nothing

        If iImprimeEtiquetas = 0 Then
            bt_Etiquetas.Visible = False
        Else
            bt_Etiquetas.Visible = True
            If iImprimeEtiquetas = 2 Then
                bt_Etiquetas.Tag = "2"
            Else
                bt_Etiquetas.Tag = ""
            End If
        End If

    End Sub
    ''' <summary>
    ''' A new date reloads the list for that date and turns the viewer toolbar back on.
    ''' </summary>
    Private Sub MudaData(sender As Object, e As EventArgs) Handles mData.ValueChanged
        refresca()
    End Sub

    Private Sub refresca()
        DrawGrid()
        DrawCristal()
    End Sub

#End Region

End Class
