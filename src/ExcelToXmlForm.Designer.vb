<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExcelToXmlForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExcelToXmlForm))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbMes = New System.Windows.Forms.ComboBox()
        Me.cmbAno = New System.Windows.Forms.ComboBox()
        Me.btnReprocessAll = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnExportExported = New System.Windows.Forms.Button()
        Me.btnExportNonExported = New System.Windows.Forms.Button()
        Me.lblTotalRowsDataGridView = New System.Windows.Forms.Label()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.DataGridView = New System.Windows.Forms.DataGridView()
        Me.txtTipo = New System.Windows.Forms.TextBox()
        Me.txtCodActo = New System.Windows.Forms.TextBox()
        Me.txtCodSF = New System.Windows.Forms.TextBox()
        Me.txtTipoEntidade = New System.Windows.Forms.TextBox()
        Me.txtNifDeclarante = New System.Windows.Forms.TextBox()
        Me.lblTotalRowsDataGridView2 = New System.Windows.Forms.Label()
        Me.lblTotalRowsDataGridView1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(5, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1242, 878)
        Me.TabControl1.TabIndex = 19
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.cmbMes)
        Me.TabPage1.Controls.Add(Me.cmbAno)
        Me.TabPage1.Controls.Add(Me.btnReprocessAll)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.btnExportExported)
        Me.TabPage1.Controls.Add(Me.btnExportNonExported)
        Me.TabPage1.Controls.Add(Me.lblTotalRowsDataGridView)
        Me.TabPage1.Controls.Add(Me.DataGridView3)
        Me.TabPage1.Controls.Add(Me.DataGridView2)
        Me.TabPage1.Controls.Add(Me.LblVersion)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.btnExport)
        Me.TabPage1.Controls.Add(Me.btnImport)
        Me.TabPage1.Controls.Add(Me.DataGridView)
        Me.TabPage1.Controls.Add(Me.txtTipo)
        Me.TabPage1.Controls.Add(Me.txtCodActo)
        Me.TabPage1.Controls.Add(Me.txtCodSF)
        Me.TabPage1.Controls.Add(Me.txtTipoEntidade)
        Me.TabPage1.Controls.Add(Me.txtNifDeclarante)
        Me.TabPage1.Controls.Add(Me.lblTotalRowsDataGridView2)
        Me.TabPage1.Controls.Add(Me.lblTotalRowsDataGridView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1234, 845)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Modelo 11"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Black
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Cyan
        Me.Button1.Location = New System.Drawing.Point(453, 129)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(179, 41)
        Me.Button1.TabIndex = 48
        Me.Button1.Text = "Gravar Dados"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'cmbMes
        '
        Me.cmbMes.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbMes.FormattingEnabled = True
        Me.cmbMes.Location = New System.Drawing.Point(385, 103)
        Me.cmbMes.Name = "cmbMes"
        Me.cmbMes.Size = New System.Drawing.Size(62, 29)
        Me.cmbMes.TabIndex = 47
        '
        'cmbAno
        '
        Me.cmbAno.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbAno.FormattingEnabled = True
        Me.cmbAno.Location = New System.Drawing.Point(170, 102)
        Me.cmbAno.Name = "cmbAno"
        Me.cmbAno.Size = New System.Drawing.Size(81, 29)
        Me.cmbAno.TabIndex = 46
        '
        'btnReprocessAll
        '
        Me.btnReprocessAll.BackColor = System.Drawing.Color.Black
        Me.btnReprocessAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnReprocessAll.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReprocessAll.ForeColor = System.Drawing.Color.Gold
        Me.btnReprocessAll.Location = New System.Drawing.Point(459, 767)
        Me.btnReprocessAll.Name = "btnReprocessAll"
        Me.btnReprocessAll.Size = New System.Drawing.Size(334, 41)
        Me.btnReprocessAll.TabIndex = 45
        Me.btnReprocessAll.Text = "Reprocessar"
        Me.btnReprocessAll.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Indigo
        Me.Label9.Location = New System.Drawing.Point(167, 240)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(280, 26)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "©AlreVo 2023 - 2024" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnExportExported
        '
        Me.btnExportExported.BackColor = System.Drawing.Color.Black
        Me.btnExportExported.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExportExported.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportExported.ForeColor = System.Drawing.Color.Lime
        Me.btnExportExported.Location = New System.Drawing.Point(1052, 406)
        Me.btnExportExported.Name = "btnExportExported"
        Me.btnExportExported.Size = New System.Drawing.Size(179, 29)
        Me.btnExportExported.TabIndex = 43
        Me.btnExportExported.Text = "Exportar para Excel"
        Me.btnExportExported.UseVisualStyleBackColor = False
        '
        'btnExportNonExported
        '
        Me.btnExportNonExported.BackColor = System.Drawing.Color.Black
        Me.btnExportNonExported.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExportNonExported.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportNonExported.ForeColor = System.Drawing.Color.Lime
        Me.btnExportNonExported.Location = New System.Drawing.Point(437, 406)
        Me.btnExportNonExported.Name = "btnExportNonExported"
        Me.btnExportNonExported.Size = New System.Drawing.Size(179, 29)
        Me.btnExportNonExported.TabIndex = 42
        Me.btnExportNonExported.Text = " Exportar para Excel"
        Me.btnExportNonExported.UseVisualStyleBackColor = False
        '
        'lblTotalRowsDataGridView
        '
        Me.lblTotalRowsDataGridView.AutoSize = True
        Me.lblTotalRowsDataGridView.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRowsDataGridView.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblTotalRowsDataGridView.Location = New System.Drawing.Point(635, 7)
        Me.lblTotalRowsDataGridView.Name = "lblTotalRowsDataGridView"
        Me.lblTotalRowsDataGridView.Size = New System.Drawing.Size(176, 20)
        Me.lblTotalRowsDataGridView.TabIndex = 39
        Me.lblTotalRowsDataGridView.Text = "VALORES IMPORTADOS"
        Me.lblTotalRowsDataGridView.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView3
        '
        Me.DataGridView3.BackgroundColor = System.Drawing.Color.PapayaWhip
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(638, 442)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(593, 319)
        Me.DataGridView3.TabIndex = 38
        '
        'DataGridView2
        '
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.PapayaWhip
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(23, 442)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(593, 319)
        Me.DataGridView2.TabIndex = 37
        '
        'LblVersion
        '
        Me.LblVersion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersion.ForeColor = System.Drawing.Color.Indigo
        Me.LblVersion.Location = New System.Drawing.Point(167, 264)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(280, 23)
        Me.LblVersion.TabIndex = 36
        Me.LblVersion.Text = "Versao"
        Me.LblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(24, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 29)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Tipo (1)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(25, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 29)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "CodActo (302)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(25, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 29)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Codigo SF"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(311, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 28)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Mes"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(116, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 29)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Ano"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 29)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Tipo Entidade (03)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 29)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "NIF Tribunal"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Black
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExport.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.ForeColor = System.Drawing.Color.Gold
        Me.btnExport.Location = New System.Drawing.Point(453, 81)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(179, 41)
        Me.btnExport.TabIndex = 28
        Me.btnExport.Text = "Exportar XML"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.Color.Black
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnImport.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.ForeColor = System.Drawing.Color.Lime
        Me.btnImport.Location = New System.Drawing.Point(453, 33)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(179, 41)
        Me.btnImport.TabIndex = 27
        Me.btnImport.Text = "Importar Excel"
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'DataGridView
        '
        Me.DataGridView.BackgroundColor = System.Drawing.Color.PapayaWhip
        Me.DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView.Location = New System.Drawing.Point(638, 33)
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.Size = New System.Drawing.Size(593, 319)
        Me.DataGridView.TabIndex = 26
        '
        'txtTipo
        '
        Me.txtTipo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipo.Location = New System.Drawing.Point(170, 208)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(277, 29)
        Me.txtTipo.TabIndex = 25
        '
        'txtCodActo
        '
        Me.txtCodActo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodActo.Location = New System.Drawing.Point(170, 173)
        Me.txtCodActo.Name = "txtCodActo"
        Me.txtCodActo.Size = New System.Drawing.Size(277, 29)
        Me.txtCodActo.TabIndex = 24
        '
        'txtCodSF
        '
        Me.txtCodSF.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodSF.Location = New System.Drawing.Point(170, 68)
        Me.txtCodSF.Name = "txtCodSF"
        Me.txtCodSF.Size = New System.Drawing.Size(277, 29)
        Me.txtCodSF.TabIndex = 23
        '
        'txtTipoEntidade
        '
        Me.txtTipoEntidade.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoEntidade.Location = New System.Drawing.Point(170, 138)
        Me.txtTipoEntidade.Name = "txtTipoEntidade"
        Me.txtTipoEntidade.Size = New System.Drawing.Size(277, 29)
        Me.txtTipoEntidade.TabIndex = 20
        '
        'txtNifDeclarante
        '
        Me.txtNifDeclarante.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNifDeclarante.Location = New System.Drawing.Point(170, 33)
        Me.txtNifDeclarante.Name = "txtNifDeclarante"
        Me.txtNifDeclarante.Size = New System.Drawing.Size(277, 29)
        Me.txtNifDeclarante.TabIndex = 19
        '
        'lblTotalRowsDataGridView2
        '
        Me.lblTotalRowsDataGridView2.AutoSize = True
        Me.lblTotalRowsDataGridView2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRowsDataGridView2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblTotalRowsDataGridView2.Location = New System.Drawing.Point(635, 406)
        Me.lblTotalRowsDataGridView2.Name = "lblTotalRowsDataGridView2"
        Me.lblTotalRowsDataGridView2.Size = New System.Drawing.Size(175, 20)
        Me.lblTotalRowsDataGridView2.TabIndex = 40
        Me.lblTotalRowsDataGridView2.Text = "VALORES EXPORTADOS"
        Me.lblTotalRowsDataGridView2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalRowsDataGridView1
        '
        Me.lblTotalRowsDataGridView1.AutoSize = True
        Me.lblTotalRowsDataGridView1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRowsDataGridView1.ForeColor = System.Drawing.Color.Red
        Me.lblTotalRowsDataGridView1.Location = New System.Drawing.Point(20, 406)
        Me.lblTotalRowsDataGridView1.Name = "lblTotalRowsDataGridView1"
        Me.lblTotalRowsDataGridView1.Size = New System.Drawing.Size(213, 20)
        Me.lblTotalRowsDataGridView1.TabIndex = 41
        Me.lblTotalRowsDataGridView1.Text = "VALORES NÃO EXPORTADOS"
        Me.lblTotalRowsDataGridView1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 33)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1234, 841)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Instruções"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Indigo
        Me.Label13.Location = New System.Drawing.Point(3, 718)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(1225, 43)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "©AlreVo 2023 - 2024" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(1222, 570)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'ExcelToXmlForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1259, 902)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ExcelToXmlForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tribunais Modelo 11 - AlreVo"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents LblVersion As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnExport As Button
    Friend WithEvents btnImport As Button
    Friend WithEvents DataGridView As DataGridView
    Friend WithEvents txtTipo As TextBox
    Friend WithEvents txtCodActo As TextBox
    Friend WithEvents txtCodSF As TextBox
    Friend WithEvents txtTipoEntidade As TextBox
    Friend WithEvents txtNifDeclarante As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents lblTotalRowsDataGridView1 As Label
    Friend WithEvents lblTotalRowsDataGridView2 As Label
    Friend WithEvents lblTotalRowsDataGridView As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents btnExportExported As Button
    Friend WithEvents btnExportNonExported As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents btnReprocessAll As Button
    Friend WithEvents cmbMes As ComboBox
    Friend WithEvents cmbAno As ComboBox
    Friend WithEvents Button1 As Button
End Class
