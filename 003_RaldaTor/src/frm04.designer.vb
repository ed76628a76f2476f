<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm04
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
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmbFuncao = New System.Windows.Forms.ToolStripComboBox()
        Me.btnConsultar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnOpcoes = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuMan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSMovto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTirarMan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTirarRes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTirarSMovto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnIncluiDesativadas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuManPeriodo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResPeriodo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSMovtoPeriodo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTirarManPeriodo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTirarResPeriodo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTirarSMovtoPeriodo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtCompetencia = New System.Windows.Forms.DateTimePicker()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.lblMensagem = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.panReserva = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDtFim = New System.Windows.Forms.DateTimePicker()
        Me.txtDtInicio = New System.Windows.Forms.DateTimePicker()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.ToolStrip.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.panReserva.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbFuncao, Me.btnConsultar, Me.ToolStripSeparator1, Me.btnOpcoes, Me.ToolStripSeparator2, Me.ToolStripLabel1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1197, 25)
        Me.ToolStrip.TabIndex = 3
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmbFuncao
        '
        Me.cmbFuncao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFuncao.Name = "cmbFuncao"
        Me.cmbFuncao.Size = New System.Drawing.Size(75, 25)
        '
        'btnConsultar
        '
        Me.btnConsultar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnConsultar.Image = Global.RaldaTor.My.Resources.Resources.PrintPreviewHS
        Me.btnConsultar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(23, 22)
        Me.btnConsultar.Text = "ToolStripButton1"
        Me.btnConsultar.ToolTipText = "Listar Visão Situacional"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnOpcoes
        '
        Me.btnOpcoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpcoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMan, Me.mnuRes, Me.mnuSMovto, Me.ToolStripMenuItem3, Me.mnuTirarMan, Me.mnuTirarRes, Me.mnuTirarSMovto, Me.ToolStripMenuItem4, Me.mnuImprimir, Me.ToolStripMenuItem1, Me.btnIncluiDesativadas, Me.ToolStripMenuItem5, Me.mnuManPeriodo, Me.mnuResPeriodo, Me.mnuSMovtoPeriodo, Me.mnuTirarManPeriodo, Me.mnuTirarResPeriodo, Me.mnuTirarSMovtoPeriodo})
        Me.btnOpcoes.Image = Global.RaldaTor.My.Resources.Resources.OptionsHS
        Me.btnOpcoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Size = New System.Drawing.Size(29, 22)
        Me.btnOpcoes.Text = "ToolStripDropDownButton1"
        Me.btnOpcoes.ToolTipText = "Indicar Status do Equipamento/Dia  Selecionado"
        '
        'mnuMan
        '
        Me.mnuMan.Image = Global.RaldaTor.My.Resources.Resources.PauseHS
        Me.mnuMan.Name = "mnuMan"
        Me.mnuMan.Size = New System.Drawing.Size(415, 22)
        Me.mnuMan.Text = "Esta em Manutenção"
        '
        'mnuRes
        '
        Me.mnuRes.Image = Global.RaldaTor.My.Resources.Resources.ProtectFormHS
        Me.mnuRes.Name = "mnuRes"
        Me.mnuRes.Size = New System.Drawing.Size(415, 22)
        Me.mnuRes.Text = "Equipamento em Reserva"
        '
        'mnuSMovto
        '
        Me.mnuSMovto.Image = Global.RaldaTor.My.Resources.Resources.ProtectFormHS
        Me.mnuSMovto.Name = "mnuSMovto"
        Me.mnuSMovto.Size = New System.Drawing.Size(415, 22)
        Me.mnuSMovto.Text = "Sem Movimentação"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(412, 6)
        '
        'mnuTirarMan
        '
        Me.mnuTirarMan.Image = Global.RaldaTor.My.Resources.Resources.PlayHS
        Me.mnuTirarMan.Name = "mnuTirarMan"
        Me.mnuTirarMan.Size = New System.Drawing.Size(415, 22)
        Me.mnuTirarMan.Text = "Tirar de Manutenção"
        '
        'mnuTirarRes
        '
        Me.mnuTirarRes.Image = Global.RaldaTor.My.Resources.Resources.PlayHS
        Me.mnuTirarRes.Name = "mnuTirarRes"
        Me.mnuTirarRes.Size = New System.Drawing.Size(415, 22)
        Me.mnuTirarRes.Text = "Tirar da Reserva"
        '
        'mnuTirarSMovto
        '
        Me.mnuTirarSMovto.Image = Global.RaldaTor.My.Resources.Resources.PlayHS
        Me.mnuTirarSMovto.Name = "mnuTirarSMovto"
        Me.mnuTirarSMovto.Size = New System.Drawing.Size(415, 22)
        Me.mnuTirarSMovto.Text = "Tirar de Sem Movimentação"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(412, 6)
        '
        'mnuImprimir
        '
        Me.mnuImprimir.Image = Global.RaldaTor.My.Resources.Resources.PrintHS
        Me.mnuImprimir.Name = "mnuImprimir"
        Me.mnuImprimir.Size = New System.Drawing.Size(415, 22)
        Me.mnuImprimir.Text = "Imprimir Histograma"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(412, 6)
        '
        'btnIncluiDesativadas
        '
        Me.btnIncluiDesativadas.Checked = True
        Me.btnIncluiDesativadas.CheckOnClick = True
        Me.btnIncluiDesativadas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnIncluiDesativadas.Name = "btnIncluiDesativadas"
        Me.btnIncluiDesativadas.Size = New System.Drawing.Size(415, 22)
        Me.btnIncluiDesativadas.Text = "Incluir as ECFs Desativadas"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(412, 6)
        '
        'mnuManPeriodo
        '
        Me.mnuManPeriodo.Image = Global.RaldaTor.My.Resources.Resources.PauseHS
        Me.mnuManPeriodo.Name = "mnuManPeriodo"
        Me.mnuManPeriodo.Size = New System.Drawing.Size(415, 22)
        Me.mnuManPeriodo.Text = "Colocar o Equipamento em Manutenção Por Um Período"
        '
        'mnuResPeriodo
        '
        Me.mnuResPeriodo.Image = Global.RaldaTor.My.Resources.Resources.ProtectFormHS
        Me.mnuResPeriodo.Name = "mnuResPeriodo"
        Me.mnuResPeriodo.Size = New System.Drawing.Size(415, 22)
        Me.mnuResPeriodo.Text = "Colocar o Equipamento em Reserva Por Um Período"
        '
        'mnuSMovtoPeriodo
        '
        Me.mnuSMovtoPeriodo.Image = Global.RaldaTor.My.Resources.Resources.ProtectFormHS
        Me.mnuSMovtoPeriodo.Name = "mnuSMovtoPeriodo"
        Me.mnuSMovtoPeriodo.Size = New System.Drawing.Size(415, 22)
        Me.mnuSMovtoPeriodo.Text = "Colocar o Equipamento em Sem Movimentação Por Um Período"
        '
        'mnuTirarManPeriodo
        '
        Me.mnuTirarManPeriodo.Image = Global.RaldaTor.My.Resources.Resources.PlayHS
        Me.mnuTirarManPeriodo.Name = "mnuTirarManPeriodo"
        Me.mnuTirarManPeriodo.Size = New System.Drawing.Size(415, 22)
        Me.mnuTirarManPeriodo.Text = "Tirar da Manutenção em Todo um Período"
        '
        'mnuTirarResPeriodo
        '
        Me.mnuTirarResPeriodo.Image = Global.RaldaTor.My.Resources.Resources.PlayHS
        Me.mnuTirarResPeriodo.Name = "mnuTirarResPeriodo"
        Me.mnuTirarResPeriodo.Size = New System.Drawing.Size(415, 22)
        Me.mnuTirarResPeriodo.Text = "Tirar da Reserva em Todo um Período"
        '
        'mnuTirarSMovtoPeriodo
        '
        Me.mnuTirarSMovtoPeriodo.Image = Global.RaldaTor.My.Resources.Resources.PlayHS
        Me.mnuTirarSMovtoPeriodo.Name = "mnuTirarSMovtoPeriodo"
        Me.mnuTirarSMovtoPeriodo.Size = New System.Drawing.Size(415, 22)
        Me.mnuTirarSMovtoPeriodo.Text = "Tirar de Sem Movimentação em Todo um Período"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripLabel1.Text = "Competência:"
        '
        'txtCompetencia
        '
        Me.txtCompetencia.CustomFormat = "MM/yyyy"
        Me.txtCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtCompetencia.Location = New System.Drawing.Point(233, 4)
        Me.txtCompetencia.Name = "txtCompetencia"
        Me.txtCompetencia.ShowUpDown = True
        Me.txtCompetencia.Size = New System.Drawing.Size(71, 20)
        Me.txtCompetencia.TabIndex = 4
        Me.txtCompetencia.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(0, 33)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1197, 500)
        Me.DataGridView1.TabIndex = 6
        '
        'lblMensagem
        '
        Me.lblMensagem.AutoSize = True
        Me.lblMensagem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensagem.ForeColor = System.Drawing.Color.Blue
        Me.lblMensagem.Location = New System.Drawing.Point(470, 9)
        Me.lblMensagem.Name = "lblMensagem"
        Me.lblMensagem.Size = New System.Drawing.Size(590, 13)
        Me.lblMensagem.TabIndex = 12
        Me.lblMensagem.Text = "Duplo-Click no Numero da Caixa de Entrada para Visualizar em uma Janela apenas as" & _
            " ECFs da mesma "
        Me.lblMensagem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(193, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "I = Indefinido"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(404, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "X = Enviado Sucesso"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(286, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "E = Enviado c/ Erro"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(532, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 12)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "M = Manutenção"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(90, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "0 = Não Enviado"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(846, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 12)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "C = Condenado SPED"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Brown
        Me.Label5.Location = New System.Drawing.Point(10, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "B = Só Base"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(644, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 12)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "R = Reserva"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Green
        Me.Label9.Location = New System.Drawing.Point(736, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 12)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "V = Válido SPED"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(37, 539)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1115, 22)
        Me.Panel1.TabIndex = 167
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(980, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(124, 12)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "S = Sem Movimentação"
        '
        'panReserva
        '
        Me.panReserva.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panReserva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panReserva.Controls.Add(Me.Label11)
        Me.panReserva.Controls.Add(Me.Label10)
        Me.panReserva.Controls.Add(Me.txtDtFim)
        Me.panReserva.Controls.Add(Me.txtDtInicio)
        Me.panReserva.Controls.Add(Me.btnCancel)
        Me.panReserva.Controls.Add(Me.btnOk)
        Me.panReserva.Location = New System.Drawing.Point(473, 176)
        Me.panReserva.Name = "panReserva"
        Me.panReserva.Size = New System.Drawing.Size(227, 147)
        Me.panReserva.TabIndex = 168
        Me.panReserva.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(29, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Data Fim:  "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(21, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Data Inicio: "
        '
        'txtDtFim
        '
        Me.txtDtFim.CustomFormat = "dd/MM/yyyy"
        Me.txtDtFim.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDtFim.Location = New System.Drawing.Point(104, 64)
        Me.txtDtFim.Name = "txtDtFim"
        Me.txtDtFim.ShowUpDown = True
        Me.txtDtFim.Size = New System.Drawing.Size(91, 20)
        Me.txtDtFim.TabIndex = 6
        Me.txtDtFim.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'txtDtInicio
        '
        Me.txtDtInicio.CustomFormat = "dd/MM/yyyy"
        Me.txtDtInicio.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDtInicio.Location = New System.Drawing.Point(104, 38)
        Me.txtDtInicio.Name = "txtDtInicio"
        Me.txtDtInicio.ShowUpDown = True
        Me.txtDtInicio.Size = New System.Drawing.Size(91, 20)
        Me.txtDtInicio.TabIndex = 5
        Me.txtDtInicio.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(118, 90)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancela"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(37, 90)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'frm04
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1197, 567)
        Me.Controls.Add(Me.panReserva)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblMensagem)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.txtCompetencia)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm04"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RFDMonitor.NET Central - Visão Situacional das ECFs - 9"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panReserva.ResumeLayout(False)
        Me.panReserva.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents btnConsultar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnOpcoes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuMan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTirarMan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTirarRes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblMensagem As System.Windows.Forms.Label
    Friend WithEvents cmbFuncao As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnIncluiDesativadas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuResPeriodo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTirarResPeriodo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panReserva As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents txtDtFim As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDtInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents mnuManPeriodo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTirarManPeriodo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSMovto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents mnuTirarSMovto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSMovtoPeriodo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTirarSMovtoPeriodo As System.Windows.Forms.ToolStripMenuItem
End Class
