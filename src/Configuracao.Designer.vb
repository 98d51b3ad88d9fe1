<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configuracao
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
        Me.bt_Sair = New System.Windows.Forms.Button
        Me.bt_Conf = New System.Windows.Forms.Button
        Me.bt_Test = New System.Windows.Forms.Button
        Me.Tb_Basedados = New System.Windows.Forms.TextBox
        Me.tb_Password = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tb_User = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Cb_Servidor = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Lb_Sql = New System.Windows.Forms.Label
        Me.pTitulo = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.gradientPanel5 = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.GradientPanel1 = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbSector = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tb_Posto = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tb_Linha = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tb_Sequencia = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cbImpressoras = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.GradientPanel2 = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.rbNunca = New System.Windows.Forms.RadioButton
        Me.rbPergunta = New System.Windows.Forms.RadioButton
        Me.rbSempre = New System.Windows.Forms.RadioButton
        Me.tb_LocalEtiq = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.pTitulo.SuspendLayout()
        CType(Me.gradientPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.GradientPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bt_Sair
        '
        Me.bt_Sair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Sair.Location = New System.Drawing.Point(587, 569)
        Me.bt_Sair.Name = "bt_Sair"
        Me.bt_Sair.Size = New System.Drawing.Size(75, 23)
        Me.bt_Sair.TabIndex = 18
        Me.bt_Sair.Text = "&Sair"
        Me.bt_Sair.UseVisualStyleBackColor = True
        '
        'bt_Conf
        '
        Me.bt_Conf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Conf.Location = New System.Drawing.Point(15, 569)
        Me.bt_Conf.Name = "bt_Conf"
        Me.bt_Conf.Size = New System.Drawing.Size(75, 23)
        Me.bt_Conf.TabIndex = 17
        Me.bt_Conf.Text = "&Confirmar"
        Me.bt_Conf.UseVisualStyleBackColor = True
        '
        'bt_Test
        '
        Me.bt_Test.Location = New System.Drawing.Point(98, 150)
        Me.bt_Test.Name = "bt_Test"
        Me.bt_Test.Size = New System.Drawing.Size(75, 23)
        Me.bt_Test.TabIndex = 16
        Me.bt_Test.Text = "&Testar"
        Me.bt_Test.UseVisualStyleBackColor = True
        '
        'Tb_Basedados
        '
        Me.Tb_Basedados.Location = New System.Drawing.Point(98, 124)
        Me.Tb_Basedados.Name = "Tb_Basedados"
        Me.Tb_Basedados.Size = New System.Drawing.Size(207, 20)
        Me.Tb_Basedados.TabIndex = 15
        '
        'tb_Password
        '
        Me.tb_Password.Location = New System.Drawing.Point(98, 98)
        Me.tb_Password.Name = "tb_Password"
        Me.tb_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_Password.Size = New System.Drawing.Size(207, 20)
        Me.tb_Password.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Base de dados"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tb_User
        '
        Me.tb_User.Location = New System.Drawing.Point(98, 72)
        Me.tb_User.Name = "tb_User"
        Me.tb_User.Size = New System.Drawing.Size(207, 20)
        Me.tb_User.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Password"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cb_Servidor
        '
        Me.Cb_Servidor.FormattingEnabled = True
        Me.Cb_Servidor.Location = New System.Drawing.Point(98, 45)
        Me.Cb_Servidor.Name = "Cb_Servidor"
        Me.Cb_Servidor.Size = New System.Drawing.Size(207, 21)
        Me.Cb_Servidor.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Username"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lb_Sql
        '
        Me.Lb_Sql.AutoSize = True
        Me.Lb_Sql.Location = New System.Drawing.Point(9, 48)
        Me.Lb_Sql.Name = "Lb_Sql"
        Me.Lb_Sql.Size = New System.Drawing.Size(70, 13)
        Me.Lb_Sql.TabIndex = 11
        Me.Lb_Sql.Text = "Servidor SQL"
        Me.Lb_Sql.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pTitulo
        '
        Me.pTitulo.Controls.Add(Me.Label20)
        Me.pTitulo.Controls.Add(Me.gradientPanel5)
        Me.pTitulo.Location = New System.Drawing.Point(12, 12)
        Me.pTitulo.Name = "pTitulo"
        Me.pTitulo.Size = New System.Drawing.Size(307, 27)
        Me.pTitulo.TabIndex = 20
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label20.Location = New System.Drawing.Point(0, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(159, 16)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Ligação ao Servidor SQL"
        '
        'gradientPanel5
        '
        Me.gradientPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.gradientPanel5.Border3DStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.gradientPanel5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.gradientPanel5.BorderSides = System.Windows.Forms.Border3DSide.Top
        Me.gradientPanel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gradientPanel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gradientPanel5.Location = New System.Drawing.Point(0, 24)
        Me.gradientPanel5.Name = "gradientPanel5"
        Me.gradientPanel5.Size = New System.Drawing.Size(307, 3)
        Me.gradientPanel5.TabIndex = 12
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.GradientPanel1)
        Me.Panel1.Location = New System.Drawing.Point(360, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(307, 27)
        Me.Panel1.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(0, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Configuração do Posto"
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.GradientPanel1.Border3DStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.GradientPanel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.GradientPanel1.BorderSides = System.Windows.Forms.Border3DSide.Top
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 24)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(307, 3)
        Me.GradientPanel1.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(371, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Sector Produção"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbSector
        '
        Me.cbSector.FormattingEnabled = True
        Me.cbSector.Location = New System.Drawing.Point(460, 48)
        Me.cbSector.Name = "cbSector"
        Me.cbSector.Size = New System.Drawing.Size(207, 21)
        Me.cbSector.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(372, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Posto"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tb_Posto
        '
        Me.tb_Posto.Location = New System.Drawing.Point(460, 75)
        Me.tb_Posto.Name = "tb_Posto"
        Me.tb_Posto.Size = New System.Drawing.Size(207, 20)
        Me.tb_Posto.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(372, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Linha Produção"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tb_Linha
        '
        Me.tb_Linha.Location = New System.Drawing.Point(460, 101)
        Me.tb_Linha.Name = "tb_Linha"
        Me.tb_Linha.Size = New System.Drawing.Size(207, 20)
        Me.tb_Linha.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(372, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Sequencia"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tb_Sequencia
        '
        Me.tb_Sequencia.Location = New System.Drawing.Point(460, 124)
        Me.tb_Sequencia.Name = "tb_Sequencia"
        Me.tb_Sequencia.Size = New System.Drawing.Size(207, 20)
        Me.tb_Sequencia.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(360, 193)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Imprimir"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(360, 265)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Impressora"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbImpressoras
        '
        Me.cbImpressoras.FormattingEnabled = True
        Me.cbImpressoras.Location = New System.Drawing.Point(455, 262)
        Me.cbImpressoras.Name = "cbImpressoras"
        Me.cbImpressoras.Size = New System.Drawing.Size(207, 21)
        Me.cbImpressoras.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.GradientPanel2)
        Me.Panel2.Location = New System.Drawing.Point(360, 154)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(307, 27)
        Me.Panel2.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(0, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 16)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Etiquetas"
        '
        'GradientPanel2
        '
        Me.GradientPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.GradientPanel2.Border3DStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.GradientPanel2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.GradientPanel2.BorderSides = System.Windows.Forms.Border3DSide.Top
        Me.GradientPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GradientPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GradientPanel2.Location = New System.Drawing.Point(0, 24)
        Me.GradientPanel2.Name = "GradientPanel2"
        Me.GradientPanel2.Size = New System.Drawing.Size(307, 3)
        Me.GradientPanel2.TabIndex = 12
        '
        'rbNunca
        '
        Me.rbNunca.AutoSize = True
        Me.rbNunca.Location = New System.Drawing.Point(460, 193)
        Me.rbNunca.Name = "rbNunca"
        Me.rbNunca.Size = New System.Drawing.Size(57, 17)
        Me.rbNunca.TabIndex = 22
        Me.rbNunca.TabStop = True
        Me.rbNunca.Text = "Nunca"
        Me.rbNunca.UseVisualStyleBackColor = True
        '
        'rbPergunta
        '
        Me.rbPergunta.AutoSize = True
        Me.rbPergunta.Location = New System.Drawing.Point(460, 216)
        Me.rbPergunta.Name = "rbPergunta"
        Me.rbPergunta.Size = New System.Drawing.Size(68, 17)
        Me.rbPergunta.TabIndex = 22
        Me.rbPergunta.TabStop = True
        Me.rbPergunta.Text = "Pergunta"
        Me.rbPergunta.UseVisualStyleBackColor = True
        '
        'rbSempre
        '
        Me.rbSempre.AutoSize = True
        Me.rbSempre.Location = New System.Drawing.Point(460, 239)
        Me.rbSempre.Name = "rbSempre"
        Me.rbSempre.Size = New System.Drawing.Size(61, 17)
        Me.rbSempre.TabIndex = 22
        Me.rbSempre.TabStop = True
        Me.rbSempre.Text = "Sempre"
        Me.rbSempre.UseVisualStyleBackColor = True
        '
        'tb_LocalEtiq
        '
        Me.tb_LocalEtiq.Location = New System.Drawing.Point(455, 289)
        Me.tb_LocalEtiq.Name = "tb_LocalEtiq"
        Me.tb_LocalEtiq.Size = New System.Drawing.Size(207, 20)
        Me.tb_LocalEtiq.TabIndex = 24
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(360, 292)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Percurso Etiq."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Configuracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(674, 604)
        Me.Controls.Add(Me.tb_LocalEtiq)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.rbSempre)
        Me.Controls.Add(Me.rbPergunta)
        Me.Controls.Add(Me.rbNunca)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pTitulo)
        Me.Controls.Add(Me.bt_Sair)
        Me.Controls.Add(Me.bt_Conf)
        Me.Controls.Add(Me.bt_Test)
        Me.Controls.Add(Me.Tb_Basedados)
        Me.Controls.Add(Me.tb_Password)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tb_Sequencia)
        Me.Controls.Add(Me.tb_Linha)
        Me.Controls.Add(Me.tb_Posto)
        Me.Controls.Add(Me.tb_User)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cbImpressoras)
        Me.Controls.Add(Me.cbSector)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Cb_Servidor)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lb_Sql)
        Me.Name = "Configuracao"
        Me.Text = "Configuração"
        Me.pTitulo.ResumeLayout(False)
        Me.pTitulo.PerformLayout()
        CType(Me.gradientPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.GradientPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bt_Sair As System.Windows.Forms.Button
    Friend WithEvents bt_Conf As System.Windows.Forms.Button
    Friend WithEvents bt_Test As System.Windows.Forms.Button
    Friend WithEvents Tb_Basedados As System.Windows.Forms.TextBox
    Friend WithEvents tb_Password As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tb_User As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Cb_Servidor As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lb_Sql As System.Windows.Forms.Label
    Friend WithEvents pTitulo As System.Windows.Forms.Panel
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents gradientPanel5 As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents GradientPanel1 As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbSector As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tb_Posto As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tb_Linha As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tb_Sequencia As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbImpressoras As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents GradientPanel2 As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents rbNunca As System.Windows.Forms.RadioButton
    Friend WithEvents rbPergunta As System.Windows.Forms.RadioButton
    Friend WithEvents rbSempre As System.Windows.Forms.RadioButton
    Friend WithEvents tb_LocalEtiq As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
