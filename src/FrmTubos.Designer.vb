<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTubos
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado utilizando o Windows Form Designer.  
    'Não o modifique utilizando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.IconButton1 = New FontAwesome.Sharp.IconButton()
        Me.mData = New System.Windows.Forms.DateTimePicker()
        Me.Grelha = New Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl()
        Me.bt_Processar = New FontAwesome.Sharp.IconButton()
        CType(Me.Grelha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IconButton1
        '
        Me.IconButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.IconButton1.IconChar = FontAwesome.Sharp.IconChar.Recycle
        Me.IconButton1.IconColor = System.Drawing.Color.White
        Me.IconButton1.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconButton1.IconSize = 32
        Me.IconButton1.Location = New System.Drawing.Point(193, 4)
        Me.IconButton1.Name = "IconButton1"
        Me.IconButton1.Size = New System.Drawing.Size(75, 39)
        Me.IconButton1.TabIndex = 34
        Me.IconButton1.UseMnemonic = False
        Me.IconButton1.UseVisualStyleBackColor = False
        '
        'mData
        '
        Me.mData.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mData.CalendarMonthBackground = System.Drawing.Color.AntiqueWhite
        Me.mData.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mData.Location = New System.Drawing.Point(12, 4)
        Me.mData.Name = "mData"
        Me.mData.Size = New System.Drawing.Size(175, 38)
        Me.mData.TabIndex = 33
        '
        'Grelha
        '
        Me.Grelha.AlphaBlendSelectionColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Grelha.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grelha.BackColor = System.Drawing.SystemColors.Window
        Me.Grelha.Location = New System.Drawing.Point(12, 49)
        Me.Grelha.Name = "Grelha"
        Me.Grelha.ShowCurrentCellBorderBehavior = CType(4, Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder)
        Me.Grelha.Size = New System.Drawing.Size(776, 323)
        Me.Grelha.TabIndex = 35
        Me.Grelha.Text = "GridGroupingControl1"
        Me.Grelha.UseRightToLeftCompatibleTextBox = True
        Me.Grelha.VersionInfo = "16.4460.0.42"
        '
        'bt_Processar
        '
        Me.bt_Processar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Processar.BackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.bt_Processar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_Processar.ForeColor = System.Drawing.Color.White
        Me.bt_Processar.IconChar = CType(63543, FontAwesome.Sharp.IconChar)
        Me.bt_Processar.IconColor = System.Drawing.Color.White
        Me.bt_Processar.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.bt_Processar.IconSize = 24
        Me.bt_Processar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_Processar.Location = New System.Drawing.Point(12, 378)
        Me.bt_Processar.Name = "bt_Processar"
        Me.bt_Processar.Size = New System.Drawing.Size(131, 60)
        Me.bt_Processar.TabIndex = 36
        Me.bt_Processar.Text = " Terminar"
        Me.bt_Processar.UseVisualStyleBackColor = False
        '
        'FrmTubos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.bt_Processar)
        Me.Controls.Add(Me.Grelha)
        Me.Controls.Add(Me.IconButton1)
        Me.Controls.Add(Me.mData)
        Me.Name = "FrmTubos"
        Me.Text = "Padiieiras e Tubos"
        CType(Me.Grelha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents IconButton1 As FontAwesome.Sharp.IconButton
    Friend WithEvents mData As DateTimePicker
    Friend WithEvents Grelha As Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl
    Friend WithEvents bt_Processar As FontAwesome.Sharp.IconButton
End Class
