<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProducao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProducao))
        Dim MessageBoxSettings2 As Syncfusion.Windows.Forms.PdfViewer.MessageBoxSettings = New Syncfusion.Windows.Forms.PdfViewer.MessageBoxSettings()
        Dim PdfViewerPrinterSettings1 As Syncfusion.Windows.PdfViewer.PdfViewerPrinterSettings = New Syncfusion.Windows.PdfViewer.PdfViewerPrinterSettings()
        Dim TextSearchSettings1 As Syncfusion.Windows.Forms.PdfViewer.TextSearchSettings = New Syncfusion.Windows.Forms.PdfViewer.TextSearchSettings()
        Me.bt_Etiquetas = New System.Windows.Forms.Button()
        Me.Topo = New System.Windows.Forms.Panel()
        Me.bt_Terminar = New System.Windows.Forms.Button()
        Me.Bt_PDF = New System.Windows.Forms.Button()
        Me.btLista = New System.Windows.Forms.Button()
        Me.mData = New System.Windows.Forms.DateTimePicker()
        Me.PdfVisu = New Syncfusion.Windows.Forms.PdfViewer.PdfViewerControl()
        Me.Grelha = New Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl()
        Me.PanelVisu = New System.Windows.Forms.Panel()
        Me.Visu = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.Topo.SuspendLayout()
        CType(Me.Grelha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelVisu.SuspendLayout()
        Me.SuspendLayout()
        '
        'bt_Etiquetas
        '
        Me.bt_Etiquetas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Etiquetas.Location = New System.Drawing.Point(1054, 0)
        Me.bt_Etiquetas.Name = "bt_Etiquetas"
        Me.bt_Etiquetas.Size = New System.Drawing.Size(129, 48)
        Me.bt_Etiquetas.TabIndex = 1
        Me.bt_Etiquetas.Text = "Etiquetas"
        Me.bt_Etiquetas.UseVisualStyleBackColor = True
        '
        'Topo
        '
        Me.Topo.Controls.Add(Me.bt_Terminar)
        Me.Topo.Controls.Add(Me.Bt_PDF)
        Me.Topo.Controls.Add(Me.bt_Etiquetas)
        Me.Topo.Controls.Add(Me.btLista)
        Me.Topo.Controls.Add(Me.mData)
        Me.Topo.Dock = System.Windows.Forms.DockStyle.Top
        Me.Topo.Location = New System.Drawing.Point(0, 0)
        Me.Topo.Name = "Topo"
        Me.Topo.Size = New System.Drawing.Size(1330, 50)
        Me.Topo.TabIndex = 1
        '
        'bt_Terminar
        '
        Me.bt_Terminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Terminar.Location = New System.Drawing.Point(1189, 0)
        Me.bt_Terminar.Name = "bt_Terminar"
        Me.bt_Terminar.Size = New System.Drawing.Size(129, 48)
        Me.bt_Terminar.TabIndex = 7
        Me.bt_Terminar.Text = "Terminar"
        Me.bt_Terminar.UseVisualStyleBackColor = True
        '
        'Bt_PDF
        '
        Me.Bt_PDF.BackColor = System.Drawing.Color.Red
        Me.Bt_PDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_PDF.ForeColor = System.Drawing.Color.White
        Me.Bt_PDF.Image = CType(resources.GetObject("Bt_PDF.Image"), System.Drawing.Image)
        Me.Bt_PDF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_PDF.Location = New System.Drawing.Point(304, 0)
        Me.Bt_PDF.Name = "Bt_PDF"
        Me.Bt_PDF.Size = New System.Drawing.Size(129, 48)
        Me.Bt_PDF.TabIndex = 6
        Me.Bt_PDF.Text = "Ver"
        Me.Bt_PDF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Bt_PDF.UseVisualStyleBackColor = False
        Me.Bt_PDF.Visible = False
        '
        'btLista
        '
        Me.btLista.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btLista.Location = New System.Drawing.Point(175, 0)
        Me.btLista.Name = "btLista"
        Me.btLista.Size = New System.Drawing.Size(129, 50)
        Me.btLista.TabIndex = 2
        Me.btLista.Text = "Mostra Lista"
        Me.btLista.UseVisualStyleBackColor = True
        '
        'mData
        '
        Me.mData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mData.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mData.CalendarMonthBackground = System.Drawing.Color.AntiqueWhite
        Me.mData.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mData.Location = New System.Drawing.Point(0, 4)
        Me.mData.Name = "mData"
        Me.mData.Size = New System.Drawing.Size(175, 38)
        Me.mData.TabIndex = 1
        '
        'PdfVisu
        '
        Me.PdfVisu.CursorMode = Syncfusion.Windows.Forms.PdfViewer.PdfViewerCursorMode.SelectTool
        Me.PdfVisu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfVisu.EnableContextMenu = False
        Me.PdfVisu.EnableNotificationBar = False
        Me.PdfVisu.HorizontalScrollOffset = 0
        Me.PdfVisu.IsBookmarkEnabled = True
        Me.PdfVisu.IsTextSearchEnabled = True
        Me.PdfVisu.IsTextSelectionEnabled = True
        Me.PdfVisu.Location = New System.Drawing.Point(0, 0)
        MessageBoxSettings2.EnableNotification = True
        Me.PdfVisu.MessageBoxSettings = MessageBoxSettings2
        Me.PdfVisu.MinimumZoomPercentage = 50
        Me.PdfVisu.Name = "PdfVisu"
        Me.PdfVisu.PageBorderThickness = 1
        PdfViewerPrinterSettings1.Copies = 1
        PdfViewerPrinterSettings1.PageOrientation = Syncfusion.Windows.PdfViewer.PdfViewerPrintOrientation.Auto
        PdfViewerPrinterSettings1.PageSize = Syncfusion.Windows.PdfViewer.PdfViewerPrintSize.ActualSize
        PdfViewerPrinterSettings1.PrintLocation = CType(resources.GetObject("PdfViewerPrinterSettings1.PrintLocation"), System.Drawing.PointF)
        PdfViewerPrinterSettings1.ShowPrintStatusDialog = True
        Me.PdfVisu.PrinterSettings = PdfViewerPrinterSettings1
        Me.PdfVisu.ReferencePath = Nothing
        Me.PdfVisu.ScrollDisplacementValue = 0
        Me.PdfVisu.ShowHorizontalScrollBar = True
        Me.PdfVisu.ShowToolBar = False
        Me.PdfVisu.ShowVerticalScrollBar = True
        Me.PdfVisu.Size = New System.Drawing.Size(1330, 763)
        Me.PdfVisu.SpaceBetweenPages = 8
        Me.PdfVisu.TabIndex = 5
        Me.PdfVisu.TabStop = False
        TextSearchSettings1.CurrentInstanceColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(64, Byte), Integer))
        TextSearchSettings1.HighlightAllInstance = True
        TextSearchSettings1.OtherInstanceColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PdfVisu.TextSearchSettings = TextSearchSettings1
        Me.PdfVisu.ThemeName = "Default"
        Me.PdfVisu.VerticalScrollOffset = 0
        Me.PdfVisu.Visible = False
        Me.PdfVisu.VisualStyle = Syncfusion.Windows.Forms.PdfViewer.VisualStyle.[Default]
        Me.PdfVisu.ZoomMode = Syncfusion.Windows.Forms.PdfViewer.ZoomMode.FitPage
        '
        'Grelha
        '
        Me.Grelha.AlphaBlendSelectionColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Grelha.BackColor = System.Drawing.SystemColors.Window
        Me.Grelha.Dock = System.Windows.Forms.DockStyle.Left
        Me.Grelha.Location = New System.Drawing.Point(0, 0)
        Me.Grelha.Name = "Grelha"
        Me.Grelha.ShowCurrentCellBorderBehavior = Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder.GrayWhenLostFocus
        Me.Grelha.Size = New System.Drawing.Size(275, 763)
        Me.Grelha.TabIndex = 6
        Me.Grelha.Text = "GridGroupingControl1"
        Me.Grelha.UseRightToLeftCompatibleTextBox = True
        Me.Grelha.VersionInfo = "16.4460.0.42"
        Me.Grelha.Visible = False
        '
        'PanelVisu
        '
        Me.PanelVisu.Controls.Add(Me.Visu)
        Me.PanelVisu.Controls.Add(Me.Grelha)
        Me.PanelVisu.Controls.Add(Me.PdfVisu)
        Me.PanelVisu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelVisu.Location = New System.Drawing.Point(0, 50)
        Me.PanelVisu.Name = "PanelVisu"
        Me.PanelVisu.Size = New System.Drawing.Size(1330, 763)
        Me.PanelVisu.TabIndex = 8
        Me.PanelVisu.Visible = False
        '
        'Visu
        '
        Me.Visu.ActiveViewIndex = -1
        Me.Visu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Visu.Cursor = System.Windows.Forms.Cursors.Default
        Me.Visu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Visu.Location = New System.Drawing.Point(275, 0)
        Me.Visu.Name = "Visu"
        Me.Visu.ShowCloseButton = False
        Me.Visu.ShowCopyButton = False
        Me.Visu.ShowExportButton = False
        Me.Visu.ShowGotoPageButton = False
        Me.Visu.ShowGroupTreeButton = False
        Me.Visu.ShowLogo = False
        Me.Visu.ShowParameterPanelButton = False
        Me.Visu.ShowPrintButton = False
        Me.Visu.ShowRefreshButton = False
        Me.Visu.ShowTextSearchButton = False
        Me.Visu.Size = New System.Drawing.Size(1055, 763)
        Me.Visu.TabIndex = 7
        Me.Visu.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        Me.Visu.Visible = False
        '
        'FrmProducao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1330, 813)
        Me.Controls.Add(Me.PanelVisu)
        Me.Controls.Add(Me.Topo)
        Me.Name = "FrmProducao"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Produção"
        Me.Topo.ResumeLayout(False)
        CType(Me.Grelha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelVisu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bt_Etiquetas As System.Windows.Forms.Button
    Friend WithEvents Topo As System.Windows.Forms.Panel
    Friend WithEvents Bt_PDF As System.Windows.Forms.Button
    Friend WithEvents btLista As System.Windows.Forms.Button
    Friend WithEvents mData As System.Windows.Forms.DateTimePicker
    Friend WithEvents PdfVisu As Syncfusion.Windows.Forms.PdfViewer.PdfViewerControl
    Friend WithEvents Grelha As Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl
    Friend WithEvents bt_Terminar As System.Windows.Forms.Button
    Friend WithEvents PanelVisu As System.Windows.Forms.Panel
    Friend WithEvents Visu As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
