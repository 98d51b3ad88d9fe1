<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEtiquetas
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
        Me.lb_NumeroEtiquetas = New System.Windows.Forms.Label()
        Me.IntegerTextBox1 = New Syncfusion.Windows.Forms.Tools.IntegerTextBox()
        Me.bt_add = New System.Windows.Forms.Button()
        Me.bt_Menos = New System.Windows.Forms.Button()
        CType(Me.IntegerTextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lb_NumeroEtiquetas
        '
        Me.lb_NumeroEtiquetas.AutoSize = True
        Me.lb_NumeroEtiquetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_NumeroEtiquetas.Location = New System.Drawing.Point(25, 61)
        Me.lb_NumeroEtiquetas.Name = "lb_NumeroEtiquetas"
        Me.lb_NumeroEtiquetas.Size = New System.Drawing.Size(153, 16)
        Me.lb_NumeroEtiquetas.TabIndex = 0
        Me.lb_NumeroEtiquetas.Text = "Número de Etiquetas"
        '
        'IntegerTextBox1
        '
        Me.IntegerTextBox1.BeforeTouchSize = New System.Drawing.Size(52, 20)
        Me.IntegerTextBox1.IntegerValue = CType(1, Long)
        Me.IntegerTextBox1.Location = New System.Drawing.Point(184, 61)
        Me.IntegerTextBox1.MaxValue = CType(99, Long)
        Me.IntegerTextBox1.Metrocolor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.IntegerTextBox1.Name = "IntegerTextBox1"
        Me.IntegerTextBox1.NullString = ""
        Me.IntegerTextBox1.Size = New System.Drawing.Size(52, 20)
        Me.IntegerTextBox1.TabIndex = 1
        Me.IntegerTextBox1.Text = "1"
        '
        'bt_add
        '
        Me.bt_add.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_add.Location = New System.Drawing.Point(264, 12)
        Me.bt_add.Name = "bt_add"
        Me.bt_add.Size = New System.Drawing.Size(66, 65)
        Me.bt_add.TabIndex = 2
        Me.bt_add.Text = "+"
        Me.bt_add.UseVisualStyleBackColor = True
        '
        'bt_Menos
        '
        Me.bt_Menos.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_Menos.Location = New System.Drawing.Point(264, 83)
        Me.bt_Menos.Name = "bt_Menos"
        Me.bt_Menos.Size = New System.Drawing.Size(66, 65)
        Me.bt_Menos.TabIndex = 3
        Me.bt_Menos.Text = "-"
        Me.bt_Menos.UseVisualStyleBackColor = True
        '
        'frmEtiquetas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(397, 204)
        Me.Controls.Add(Me.bt_Menos)
        Me.Controls.Add(Me.bt_add)
        Me.Controls.Add(Me.IntegerTextBox1)
        Me.Controls.Add(Me.lb_NumeroEtiquetas)
        Me.Name = "frmEtiquetas"
        Me.Text = "frmEtiquetas"
        CType(Me.IntegerTextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lb_NumeroEtiquetas As Label
    Friend WithEvents IntegerTextBox1 As Syncfusion.Windows.Forms.Tools.IntegerTextBox
    Friend WithEvents bt_add As Button
    Friend WithEvents bt_Menos As Button
End Class
