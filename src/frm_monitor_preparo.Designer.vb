<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_monitor_preparo
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmb_servidor = New System.Windows.Forms.ComboBox()
        Me.cmb_monitor = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmb_porta = New System.Windows.Forms.ComboBox()
        Me.dbg_produtos = New System.Windows.Forms.DataGridView()
        Me.mesa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quantidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.produto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempo_restante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Id_interno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdProduto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TempoPreparo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Impresso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.flw_mesas = New System.Windows.Forms.FlowLayoutPanel()
        Me.bt_finalizar = New System.Windows.Forms.Button()
        Me.txt_referencia = New System.Windows.Forms.TextBox()
        Me.pct_sair = New System.Windows.Forms.PictureBox()
        Me.bt_produzir = New System.Windows.Forms.Button()
        Me.lbl_informe = New System.Windows.Forms.Label()
        Me.bt_finalizar_e_imprimir = New System.Windows.Forms.Button()
        Me.timer_som = New System.Windows.Forms.Timer(Me.components)
        Me.bt_produzir_imprimir = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        CType(Me.dbg_produtos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_sair, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmb_servidor
        '
        Me.cmb_servidor.FormattingEnabled = True
        Me.cmb_servidor.Location = New System.Drawing.Point(712, 529)
        Me.cmb_servidor.Name = "cmb_servidor"
        Me.cmb_servidor.Size = New System.Drawing.Size(311, 21)
        Me.cmb_servidor.TabIndex = 7
        '
        'cmb_monitor
        '
        Me.cmb_monitor.FormattingEnabled = True
        Me.cmb_monitor.Location = New System.Drawing.Point(384, 529)
        Me.cmb_monitor.Name = "cmb_monitor"
        Me.cmb_monitor.Size = New System.Drawing.Size(311, 21)
        Me.cmb_monitor.TabIndex = 9
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10000
        '
        'cmb_porta
        '
        Me.cmb_porta.FormattingEnabled = True
        Me.cmb_porta.Location = New System.Drawing.Point(1853, 120)
        Me.cmb_porta.Name = "cmb_porta"
        Me.cmb_porta.Size = New System.Drawing.Size(121, 21)
        Me.cmb_porta.TabIndex = 13
        Me.cmb_porta.Visible = False
        '
        'dbg_produtos
        '
        Me.dbg_produtos.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dbg_produtos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dbg_produtos.BackgroundColor = System.Drawing.Color.White
        Me.dbg_produtos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dbg_produtos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dbg_produtos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbg_produtos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.mesa, Me.quantidade, Me.produto, Me.hora, Me.tempo_restante, Me.observacao, Me.Id_interno, Me.IdProduto, Me.TempoPreparo, Me.Impresso})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dbg_produtos.DefaultCellStyle = DataGridViewCellStyle1
        Me.dbg_produtos.Location = New System.Drawing.Point(12, 12)
        Me.dbg_produtos.Name = "dbg_produtos"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dbg_produtos.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dbg_produtos.RowHeadersVisible = False
        Me.dbg_produtos.Size = New System.Drawing.Size(1326, 533)
        Me.dbg_produtos.TabIndex = 0
        '
        'mesa
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mesa.DefaultCellStyle = DataGridViewCellStyle3
        Me.mesa.HeaderText = "Mesa"
        Me.mesa.Name = "mesa"
        Me.mesa.ReadOnly = True
        '
        'quantidade
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.quantidade.DefaultCellStyle = DataGridViewCellStyle4
        Me.quantidade.HeaderText = "Qtde."
        Me.quantidade.Name = "quantidade"
        Me.quantidade.ReadOnly = True
        '
        'produto
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.produto.DefaultCellStyle = DataGridViewCellStyle5
        Me.produto.HeaderText = "Produto"
        Me.produto.Name = "produto"
        Me.produto.ReadOnly = True
        Me.produto.Width = 400
        '
        'hora
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hora.DefaultCellStyle = DataGridViewCellStyle6
        Me.hora.HeaderText = "Hora"
        Me.hora.Name = "hora"
        Me.hora.ReadOnly = True
        Me.hora.Width = 140
        '
        'tempo_restante
        '
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tempo_restante.DefaultCellStyle = DataGridViewCellStyle7
        Me.tempo_restante.HeaderText = "Falta"
        Me.tempo_restante.Name = "tempo_restante"
        Me.tempo_restante.ReadOnly = True
        '
        'observacao
        '
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.observacao.DefaultCellStyle = DataGridViewCellStyle8
        Me.observacao.HeaderText = "Observação"
        Me.observacao.Name = "observacao"
        Me.observacao.ReadOnly = True
        Me.observacao.Width = 480
        '
        'Id_interno
        '
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Id_interno.DefaultCellStyle = DataGridViewCellStyle9
        Me.Id_interno.HeaderText = "Id_Interno"
        Me.Id_interno.Name = "Id_interno"
        Me.Id_interno.ReadOnly = True
        Me.Id_interno.Visible = False
        '
        'IdProduto
        '
        Me.IdProduto.HeaderText = "Idproduto"
        Me.IdProduto.Name = "IdProduto"
        Me.IdProduto.ReadOnly = True
        Me.IdProduto.Visible = False
        '
        'TempoPreparo
        '
        Me.TempoPreparo.HeaderText = "TempoPreparo"
        Me.TempoPreparo.Name = "TempoPreparo"
        Me.TempoPreparo.ReadOnly = True
        Me.TempoPreparo.Visible = False
        '
        'Impresso
        '
        Me.Impresso.HeaderText = "Impresso"
        Me.Impresso.Name = "Impresso"
        Me.Impresso.ReadOnly = True
        Me.Impresso.Visible = False
        '
        'flw_mesas
        '
        Me.flw_mesas.Location = New System.Drawing.Point(1774, 11)
        Me.flw_mesas.Name = "flw_mesas"
        Me.flw_mesas.Size = New System.Drawing.Size(200, 100)
        Me.flw_mesas.TabIndex = 15
        Me.flw_mesas.Visible = False
        '
        'bt_finalizar
        '
        Me.bt_finalizar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bt_finalizar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.bt_finalizar.FlatAppearance.BorderSize = 0
        Me.bt_finalizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_finalizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_finalizar.Location = New System.Drawing.Point(10, 7)
        Me.bt_finalizar.Name = "bt_finalizar"
        Me.bt_finalizar.Size = New System.Drawing.Size(285, 60)
        Me.bt_finalizar.TabIndex = 3
        Me.bt_finalizar.Text = "FINALIZAR [F3]"
        Me.bt_finalizar.UseVisualStyleBackColor = False
        '
        'txt_referencia
        '
        Me.txt_referencia.Location = New System.Drawing.Point(1611, 574)
        Me.txt_referencia.Name = "txt_referencia"
        Me.txt_referencia.Size = New System.Drawing.Size(150, 20)
        Me.txt_referencia.TabIndex = 3
        Me.txt_referencia.Visible = False
        '
        'pct_sair
        '
        Me.pct_sair.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pct_sair.Image = My.Resources.Resources.nsair
        Me.pct_sair.InitialImage = My.Resources.Resources.nsair
        Me.pct_sair.Location = New System.Drawing.Point(1261, 642)
        Me.pct_sair.Name = "pct_sair"
        Me.pct_sair.Size = New System.Drawing.Size(77, 66)
        Me.pct_sair.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct_sair.TabIndex = 16
        Me.pct_sair.TabStop = False
        '
        'bt_produzir
        '
        Me.bt_produzir.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bt_produzir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bt_produzir.FlatAppearance.BorderSize = 0
        Me.bt_produzir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_produzir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_produzir.Location = New System.Drawing.Point(9, 8)
        Me.bt_produzir.Name = "bt_produzir"
        Me.bt_produzir.Size = New System.Drawing.Size(285, 60)
        Me.bt_produzir.TabIndex = 2
        Me.bt_produzir.Text = "PRODUZIR [F1]"
        Me.bt_produzir.UseVisualStyleBackColor = False
        '
        'lbl_informe
        '
        Me.lbl_informe.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lbl_informe.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_informe.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_informe.Location = New System.Drawing.Point(11, 6)
        Me.lbl_informe.Name = "lbl_informe"
        Me.lbl_informe.Size = New System.Drawing.Size(1306, 66)
        Me.lbl_informe.TabIndex = 1
        Me.lbl_informe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bt_finalizar_e_imprimir
        '
        Me.bt_finalizar_e_imprimir.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bt_finalizar_e_imprimir.BackColor = System.Drawing.Color.Green
        Me.bt_finalizar_e_imprimir.FlatAppearance.BorderSize = 0
        Me.bt_finalizar_e_imprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_finalizar_e_imprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_finalizar_e_imprimir.Location = New System.Drawing.Point(8, 7)
        Me.bt_finalizar_e_imprimir.Name = "bt_finalizar_e_imprimir"
        Me.bt_finalizar_e_imprimir.Size = New System.Drawing.Size(285, 60)
        Me.bt_finalizar_e_imprimir.TabIndex = 4
        Me.bt_finalizar_e_imprimir.Text = "FINALIZAR e IMPRIMIR [F4]"
        Me.bt_finalizar_e_imprimir.UseVisualStyleBackColor = False
        '
        'timer_som
        '
        Me.timer_som.Enabled = True
        Me.timer_som.Interval = 15000
        '
        'bt_produzir_imprimir
        '
        Me.bt_produzir_imprimir.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bt_produzir_imprimir.BackColor = System.Drawing.Color.Yellow
        Me.bt_produzir_imprimir.FlatAppearance.BorderSize = 0
        Me.bt_produzir_imprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_produzir_imprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_produzir_imprimir.Location = New System.Drawing.Point(8, 7)
        Me.bt_produzir_imprimir.Name = "bt_produzir_imprimir"
        Me.bt_produzir_imprimir.Size = New System.Drawing.Size(285, 60)
        Me.bt_produzir_imprimir.TabIndex = 17
        Me.bt_produzir_imprimir.Text = "PRODUZIR E IMPRIMIR [F2]"
        Me.bt_produzir_imprimir.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.lbl_informe)
        Me.Panel1.Location = New System.Drawing.Point(12, 557)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1326, 78)
        Me.Panel1.TabIndex = 18
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.bt_produzir)
        Me.Panel2.Location = New System.Drawing.Point(12, 642)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(303, 75)
        Me.Panel2.TabIndex = 19
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel3.BackColor = System.Drawing.Color.Yellow
        Me.Panel3.Controls.Add(Me.bt_produzir_imprimir)
        Me.Panel3.Location = New System.Drawing.Point(323, 642)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(303, 75)
        Me.Panel3.TabIndex = 20
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel4.Controls.Add(Me.bt_finalizar)
        Me.Panel4.Location = New System.Drawing.Point(632, 642)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(303, 75)
        Me.Panel4.TabIndex = 21
        '
        'Panel5
        '
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel5.BackColor = System.Drawing.Color.Green
        Me.Panel5.Controls.Add(Me.bt_finalizar_e_imprimir)
        Me.Panel5.Location = New System.Drawing.Point(941, 642)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(303, 75)
        Me.Panel5.TabIndex = 21
        '
        'Panel6
        '
        Me.Panel6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel6.BackColor = System.Drawing.Color.Yellow
        Me.Panel6.Controls.Add(Me.Button1)
        Me.Panel6.Location = New System.Drawing.Point(323, 642)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(303, 75)
        Me.Panel6.TabIndex = 20
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button1.BackColor = System.Drawing.Color.Yellow
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(8, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(285, 60)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "PRODUZIR E IMPRIMIR [F2]"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel7.Controls.Add(Me.Button2)
        Me.Panel7.Location = New System.Drawing.Point(634, 642)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(303, 75)
        Me.Panel7.TabIndex = 21
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(10, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(285, 60)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "FINALIZAR [F3]"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel8.BackColor = System.Drawing.Color.Green
        Me.Panel8.Controls.Add(Me.Button3)
        Me.Panel8.Location = New System.Drawing.Point(945, 642)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(303, 75)
        Me.Panel8.TabIndex = 21
        '
        'Button3
        '
        Me.Button3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button3.BackColor = System.Drawing.Color.Green
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(8, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(285, 60)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "FINALIZAR e IMPRIMIR [F4]"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'frm_monitor_preparo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txt_referencia)
        Me.Controls.Add(Me.pct_sair)
        Me.Controls.Add(Me.flw_mesas)
        Me.Controls.Add(Me.dbg_produtos)
        Me.Controls.Add(Me.cmb_porta)
        Me.Controls.Add(Me.cmb_monitor)
        Me.Controls.Add(Me.cmb_servidor)
        Me.KeyPreview = True
        Me.Name = "frm_monitor_preparo"
        Me.Text = "Monitor de Preparo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dbg_produtos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_sair, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmb_servidor As ComboBox
    Friend WithEvents f As FlowLayoutPanel
    Friend WithEvents cmb_monitor As ComboBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents cmb_porta As ComboBox
    Friend WithEvents dbg_produtos As DataGridView
    Friend WithEvents flw_mesas As FlowLayoutPanel
    Friend WithEvents bt_produzir As Button
    Friend WithEvents bt_finalizar As Button
    Friend WithEvents txt_referencia As TextBox
    Friend WithEvents pct_sair As PictureBox
    Friend WithEvents lbl_informe As Label
    Friend WithEvents bt_finalizar_e_imprimir As Button
    Friend WithEvents timer_som As Timer
    Friend WithEvents bt_produzir_imprimir As Button
    Friend WithEvents mesa As DataGridViewTextBoxColumn
    Friend WithEvents quantidade As DataGridViewTextBoxColumn
    Friend WithEvents produto As DataGridViewTextBoxColumn
    Friend WithEvents hora As DataGridViewTextBoxColumn
    Friend WithEvents tempo_restante As DataGridViewTextBoxColumn
    Friend WithEvents observacao As DataGridViewTextBoxColumn
    Friend WithEvents Id_interno As DataGridViewTextBoxColumn
    Friend WithEvents IdProduto As DataGridViewTextBoxColumn
    Friend WithEvents TempoPreparo As DataGridViewTextBoxColumn
    Friend WithEvents Impresso As DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Button3 As Button
End Class
