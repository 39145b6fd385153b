Partial Class scansione
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(scansione))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SaveFoto = New System.Windows.Forms.Button()
        Me.base = New System.Windows.Forms.Panel()
        Me.cqcpresa = New System.Windows.Forms.Label()
        Me.picDest = New System.Windows.Forms.PictureBox()
        Me.fotoPrimaGomma = New System.Windows.Forms.PictureBox()
        Me.firmagommata = New System.Windows.Forms.PictureBox()
        Me.firmaprimagomma = New System.Windows.Forms.PictureBox()
        Me.saturaFirma = New System.Windows.Forms.TrackBar()
        Me.HueFirma = New System.Windows.Forms.TrackBar()
        Me.saturafoto = New System.Windows.Forms.TrackBar()
        Me.HueFoto = New System.Windows.Forms.TrackBar()
        Me.QUALITA = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ScansImage = New System.Windows.Forms.Button()
        Me.filefirma = New System.Windows.Forms.Label()
        Me.filefoto = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnIncldx = New System.Windows.Forms.Button()
        Me.btnInclsx = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.firmapresa = New System.Windows.Forms.Label()
        Me.fotopresa = New System.Windows.Forms.Label()
        Me.firmasi = New System.Windows.Forms.Label()
        Me.fotosi = New System.Windows.Forms.Label()
        Me.modAccesso = New System.Windows.Forms.Label()
        Me.RuotaSx = New System.Windows.Forms.Button()
        Me.AcqFile = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RISDPI = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RuotaDX = New System.Windows.Forms.Button()
        Me.immagine = New System.Windows.Forms.PictureBox()
        Me.firma2 = New System.Windows.Forms.PictureBox()
        Me.FotoCQC2 = New System.Windows.Forms.PictureBox()
        Me.FOTOcqc = New System.Windows.Forms.PictureBox()
        Me.firma = New System.Windows.Forms.PictureBox()
        Me.PanModFirma = New System.Windows.Forms.Panel()
        Me.GammaFirma = New System.Windows.Forms.TrackBar()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.ContrFirma = New System.Windows.Forms.TrackBar()
        Me.LumFirma = New System.Windows.Forms.TrackBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GommaFI = New System.Windows.Forms.CheckBox()
        Me.foto2 = New System.Windows.Forms.PictureBox()
        Me.foto = New System.Windows.Forms.PictureBox()
        Me.PanModFoto = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GammaFoto = New System.Windows.Forms.TrackBar()
        Me.contrFoto = New System.Windows.Forms.TrackBar()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GommaFo = New System.Windows.Forms.CheckBox()
        Me.lumFoto = New System.Windows.Forms.TrackBar()
        Me.BtmSelectScan = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.fotogommata = New System.Windows.Forms.PictureBox()
        Me.checkPat = New System.Windows.Forms.PictureBox()
        Me.checkAdr = New System.Windows.Forms.PictureBox()
        Me.unChekPat = New System.Windows.Forms.PictureBox()
        Me.unCheckAdr = New System.Windows.Forms.PictureBox()
        Me.ADR = New System.Windows.Forms.RadioButton()
        Me.PAT = New System.Windows.Forms.RadioButton()
        Me.originale = New System.Windows.Forms.PictureBox()
        Me.ATTESA = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanGomma = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dimgomfo = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btnconfgfoto = New System.Windows.Forms.Button()
        Me.PictGomma = New System.Windows.Forms.PictureBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dimgomfi = New System.Windows.Forms.NumericUpDown()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnconfgf = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.PanFirma = New System.Windows.Forms.Panel()
        Me.FirmaGomma = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.attesa2 = New System.Windows.Forms.GroupBox()
        Me.prgProgress = New System.Windows.Forms.ProgressBar()
        Me.msgattesa = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.base.SuspendLayout()
        CType(Me.picDest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fotoPrimaGomma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.firmagommata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.firmaprimagomma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.saturaFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HueFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.saturafoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HueFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.immagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.firma2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FotoCQC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FOTOcqc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.firma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanModFirma.SuspendLayout()
        CType(Me.GammaFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContrFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LumFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.foto2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.foto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanModFoto.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GammaFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.contrFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lumFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fotogommata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkPat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkAdr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.unChekPat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.unCheckAdr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.originale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ATTESA.SuspendLayout()
        Me.PanGomma.SuspendLayout()
        CType(Me.dimgomfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictGomma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dimgomfi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanFirma.SuspendLayout()
        CType(Me.FirmaGomma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.attesa2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SaveFoto
        '
        Me.SaveFoto.AutoSize = True
        Me.SaveFoto.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.SaveFoto.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.SaveFoto.FlatAppearance.BorderSize = 3
        Me.SaveFoto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SaveFoto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SaveFoto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveFoto.Image = CType(resources.GetObject("SaveFoto.Image"), System.Drawing.Image)
        Me.SaveFoto.Location = New System.Drawing.Point(872, 220)
        Me.SaveFoto.Name = "SaveFoto"
        Me.SaveFoto.Size = New System.Drawing.Size(97, 56)
        Me.SaveFoto.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.SaveFoto, "Salva la FOTO su disco")
        Me.SaveFoto.UseVisualStyleBackColor = False
        '
        'base
        '
        Me.base.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.base.Controls.Add(Me.cqcpresa)
        Me.base.Controls.Add(Me.picDest)
        Me.base.Controls.Add(Me.fotoPrimaGomma)
        Me.base.Controls.Add(Me.firmagommata)
        Me.base.Controls.Add(Me.firmaprimagomma)
        Me.base.Controls.Add(Me.saturaFirma)
        Me.base.Controls.Add(Me.HueFirma)
        Me.base.Controls.Add(Me.saturafoto)
        Me.base.Controls.Add(Me.HueFoto)
        Me.base.Controls.Add(Me.QUALITA)
        Me.base.Controls.Add(Me.Label1)
        Me.base.Controls.Add(Me.ScansImage)
        Me.base.Controls.Add(Me.filefirma)
        Me.base.Controls.Add(Me.filefoto)
        Me.base.Controls.Add(Me.Button4)
        Me.base.Controls.Add(Me.Label13)
        Me.base.Controls.Add(Me.Label10)
        Me.base.Controls.Add(Me.btnIncldx)
        Me.base.Controls.Add(Me.btnInclsx)
        Me.base.Controls.Add(Me.Label5)
        Me.base.Controls.Add(Me.firmapresa)
        Me.base.Controls.Add(Me.fotopresa)
        Me.base.Controls.Add(Me.firmasi)
        Me.base.Controls.Add(Me.fotosi)
        Me.base.Controls.Add(Me.modAccesso)
        Me.base.Controls.Add(Me.RuotaSx)
        Me.base.Controls.Add(Me.AcqFile)
        Me.base.Controls.Add(Me.Button1)
        Me.base.Controls.Add(Me.RISDPI)
        Me.base.Controls.Add(Me.Label2)
        Me.base.Controls.Add(Me.SaveFoto)
        Me.base.Controls.Add(Me.RuotaDX)
        Me.base.Controls.Add(Me.immagine)
        Me.base.Controls.Add(Me.firma2)
        Me.base.Controls.Add(Me.FotoCQC2)
        Me.base.Controls.Add(Me.FOTOcqc)
        Me.base.Controls.Add(Me.firma)
        Me.base.Controls.Add(Me.PanModFirma)
        Me.base.Controls.Add(Me.foto2)
        Me.base.Controls.Add(Me.foto)
        Me.base.Controls.Add(Me.PanModFoto)
        Me.base.Controls.Add(Me.BtmSelectScan)
        Me.base.Controls.Add(Me.Label19)
        Me.base.Controls.Add(Me.Label17)
        Me.base.Controls.Add(Me.fotogommata)
        Me.base.Controls.Add(Me.checkPat)
        Me.base.Controls.Add(Me.checkAdr)
        Me.base.Controls.Add(Me.unChekPat)
        Me.base.Controls.Add(Me.unCheckAdr)
        Me.base.Controls.Add(Me.ADR)
        Me.base.Controls.Add(Me.PAT)
        Me.base.Location = New System.Drawing.Point(12, 4)
        Me.base.Name = "base"
        Me.base.Size = New System.Drawing.Size(1071, 660)
        Me.base.TabIndex = 28
        '
        'cqcpresa
        '
        Me.cqcpresa.AutoSize = True
        Me.cqcpresa.Location = New System.Drawing.Point(535, 324)
        Me.cqcpresa.Name = "cqcpresa"
        Me.cqcpresa.Size = New System.Drawing.Size(0, 13)
        Me.cqcpresa.TabIndex = 133
        Me.cqcpresa.Visible = False
        '
        'picDest
        '
        Me.picDest.Location = New System.Drawing.Point(23, 369)
        Me.picDest.Name = "picDest"
        Me.picDest.Size = New System.Drawing.Size(425, 585)
        Me.picDest.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDest.TabIndex = 56
        Me.picDest.TabStop = False
        Me.picDest.Visible = False
        '
        'fotoPrimaGomma
        '
        Me.fotoPrimaGomma.BackColor = System.Drawing.Color.White
        Me.fotoPrimaGomma.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fotoPrimaGomma.Location = New System.Drawing.Point(996, 277)
        Me.fotoPrimaGomma.Name = "fotoPrimaGomma"
        Me.fotoPrimaGomma.Size = New System.Drawing.Size(200, 240)
        Me.fotoPrimaGomma.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.fotoPrimaGomma.TabIndex = 120
        Me.fotoPrimaGomma.TabStop = False
        Me.fotoPrimaGomma.Visible = False
        '
        'firmagommata
        '
        Me.firmagommata.BackColor = System.Drawing.Color.White
        Me.firmagommata.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.firmagommata.Location = New System.Drawing.Point(944, 46)
        Me.firmagommata.Name = "firmagommata"
        Me.firmagommata.Size = New System.Drawing.Size(360, 72)
        Me.firmagommata.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.firmagommata.TabIndex = 117
        Me.firmagommata.TabStop = False
        Me.firmagommata.Visible = False
        '
        'firmaprimagomma
        '
        Me.firmaprimagomma.BackColor = System.Drawing.Color.White
        Me.firmaprimagomma.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.firmaprimagomma.Location = New System.Drawing.Point(944, 125)
        Me.firmaprimagomma.Name = "firmaprimagomma"
        Me.firmaprimagomma.Size = New System.Drawing.Size(270, 54)
        Me.firmaprimagomma.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.firmaprimagomma.TabIndex = 116
        Me.firmaprimagomma.TabStop = False
        Me.firmaprimagomma.Visible = False
        '
        'saturaFirma
        '
        Me.saturaFirma.LargeChange = 50
        Me.saturaFirma.Location = New System.Drawing.Point(93, 277)
        Me.saturaFirma.Maximum = 60
        Me.saturaFirma.Name = "saturaFirma"
        Me.saturaFirma.Size = New System.Drawing.Size(250, 45)
        Me.saturaFirma.SmallChange = 10
        Me.saturaFirma.TabIndex = 114
        Me.saturaFirma.TickFrequency = 2
        Me.saturaFirma.Value = 20
        Me.saturaFirma.Visible = False
        '
        'HueFirma
        '
        Me.HueFirma.Location = New System.Drawing.Point(93, 339)
        Me.HueFirma.Maximum = 45
        Me.HueFirma.Minimum = -45
        Me.HueFirma.Name = "HueFirma"
        Me.HueFirma.Size = New System.Drawing.Size(197, 45)
        Me.HueFirma.TabIndex = 115
        Me.HueFirma.TickFrequency = 2
        Me.HueFirma.Visible = False
        '
        'saturafoto
        '
        Me.saturafoto.LargeChange = 50
        Me.saturafoto.Location = New System.Drawing.Point(89, 163)
        Me.saturafoto.Maximum = 60
        Me.saturafoto.Name = "saturafoto"
        Me.saturafoto.Size = New System.Drawing.Size(250, 45)
        Me.saturafoto.SmallChange = 10
        Me.saturafoto.TabIndex = 24
        Me.saturafoto.TickFrequency = 2
        Me.saturafoto.Value = 20
        Me.saturafoto.Visible = False
        '
        'HueFoto
        '
        Me.HueFoto.Location = New System.Drawing.Point(89, 220)
        Me.HueFoto.Maximum = 45
        Me.HueFoto.Minimum = -45
        Me.HueFoto.Name = "HueFoto"
        Me.HueFoto.Size = New System.Drawing.Size(250, 45)
        Me.HueFoto.TabIndex = 27
        Me.HueFoto.TickFrequency = 2
        Me.HueFoto.Visible = False
        '
        'QUALITA
        '
        Me.QUALITA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QUALITA.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QUALITA.FormattingEnabled = True
        Me.QUALITA.Items.AddRange(New Object() {"COLORI", "SCALA DI GRIGI"})
        Me.QUALITA.Location = New System.Drawing.Point(120, 35)
        Me.QUALITA.Name = "QUALITA"
        Me.QUALITA.Size = New System.Drawing.Size(147, 25)
        Me.QUALITA.TabIndex = 94
        Me.ToolTip1.SetToolTip(Me.QUALITA, "Imposta la qualità dell'immagine")
        Me.QUALITA.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(464, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 34)
        Me.Label1.TabIndex = 92
        Me.Label1.Text = "MODALITA' DI ACQUISIZIONE"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ScansImage
        '
        Me.ScansImage.AutoSize = True
        Me.ScansImage.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ScansImage.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ScansImage.FlatAppearance.BorderSize = 3
        Me.ScansImage.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ScansImage.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ScansImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ScansImage.Image = CType(resources.GetObject("ScansImage.Image"), System.Drawing.Image)
        Me.ScansImage.Location = New System.Drawing.Point(468, 44)
        Me.ScansImage.Name = "ScansImage"
        Me.ScansImage.Size = New System.Drawing.Size(126, 56)
        Me.ScansImage.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ScansImage, "Acquisisce l'immagine dal dispositivo selezionato")
        Me.ScansImage.UseVisualStyleBackColor = False
        '
        'filefirma
        '
        Me.filefirma.AutoSize = True
        Me.filefirma.Location = New System.Drawing.Point(477, 450)
        Me.filefirma.Name = "filefirma"
        Me.filefirma.Size = New System.Drawing.Size(0, 13)
        Me.filefirma.TabIndex = 87
        Me.filefirma.Visible = False
        '
        'filefoto
        '
        Me.filefoto.AutoSize = True
        Me.filefoto.Location = New System.Drawing.Point(477, 523)
        Me.filefoto.Name = "filefoto"
        Me.filefoto.Size = New System.Drawing.Size(0, 13)
        Me.filefoto.TabIndex = 86
        Me.filefoto.Visible = False
        '
        'Button4
        '
        Me.Button4.AutoSize = True
        Me.Button4.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button4.FlatAppearance.BorderSize = 3
        Me.Button4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(905, 449)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 56)
        Me.Button4.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.Button4, "Salva la FIRMA su disco")
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Image = CType(resources.GetObject("Label13.Image"), System.Drawing.Image)
        Me.Label13.Location = New System.Drawing.Point(493, 511)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(0, 22)
        Me.Label13.TabIndex = 84
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label13, "Regola la luminosità della FIRMA")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Image = CType(resources.GetObject("Label10.Image"), System.Drawing.Image)
        Me.Label10.Location = New System.Drawing.Point(614, 555)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(0, 22)
        Me.Label10.TabIndex = 80
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label10, "Regola il contrasto della FIRMA")
        '
        'btnIncldx
        '
        Me.btnIncldx.AutoSize = True
        Me.btnIncldx.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.btnIncldx.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnIncldx.FlatAppearance.BorderSize = 3
        Me.btnIncldx.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnIncldx.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnIncldx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIncldx.Image = CType(resources.GetObject("btnIncldx.Image"), System.Drawing.Image)
        Me.btnIncldx.Location = New System.Drawing.Point(468, 355)
        Me.btnIncldx.Name = "btnIncldx"
        Me.btnIncldx.Size = New System.Drawing.Size(65, 69)
        Me.btnIncldx.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.btnIncldx, "Ruota l'immagine di 1° a DESTRA")
        Me.btnIncldx.UseVisualStyleBackColor = False
        '
        'btnInclsx
        '
        Me.btnInclsx.AutoSize = True
        Me.btnInclsx.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.btnInclsx.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnInclsx.FlatAppearance.BorderSize = 3
        Me.btnInclsx.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnInclsx.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnInclsx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInclsx.Image = CType(resources.GetObject("btnInclsx.Image"), System.Drawing.Image)
        Me.btnInclsx.Location = New System.Drawing.Point(529, 355)
        Me.btnInclsx.Name = "btnInclsx"
        Me.btnInclsx.Size = New System.Drawing.Size(65, 69)
        Me.btnInclsx.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnInclsx, "Ruota l'immagine di 1° a SINISTRA")
        Me.btnInclsx.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Yellow
        Me.Label5.Location = New System.Drawing.Point(451, 335)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 17)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "INCLINA IMMAGINE"
        '
        'firmapresa
        '
        Me.firmapresa.AutoSize = True
        Me.firmapresa.Location = New System.Drawing.Point(615, 562)
        Me.firmapresa.Name = "firmapresa"
        Me.firmapresa.Size = New System.Drawing.Size(0, 13)
        Me.firmapresa.TabIndex = 54
        Me.firmapresa.Visible = False
        '
        'fotopresa
        '
        Me.fotopresa.AutoSize = True
        Me.fotopresa.Location = New System.Drawing.Point(495, 279)
        Me.fotopresa.Name = "fotopresa"
        Me.fotopresa.Size = New System.Drawing.Size(0, 13)
        Me.fotopresa.TabIndex = 53
        Me.fotopresa.Visible = False
        '
        'firmasi
        '
        Me.firmasi.AutoSize = True
        Me.firmasi.Location = New System.Drawing.Point(517, 510)
        Me.firmasi.Name = "firmasi"
        Me.firmasi.Size = New System.Drawing.Size(0, 13)
        Me.firmasi.TabIndex = 52
        Me.firmasi.Visible = False
        '
        'fotosi
        '
        Me.fotosi.AutoSize = True
        Me.fotosi.Location = New System.Drawing.Point(583, 540)
        Me.fotosi.Name = "fotosi"
        Me.fotosi.Size = New System.Drawing.Size(0, 13)
        Me.fotosi.TabIndex = 51
        Me.fotosi.Visible = False
        '
        'modAccesso
        '
        Me.modAccesso.AutoSize = True
        Me.modAccesso.Location = New System.Drawing.Point(951, 33)
        Me.modAccesso.Name = "modAccesso"
        Me.modAccesso.Size = New System.Drawing.Size(0, 13)
        Me.modAccesso.TabIndex = 46
        '
        'RuotaSx
        '
        Me.RuotaSx.AutoSize = True
        Me.RuotaSx.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.RuotaSx.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.RuotaSx.FlatAppearance.BorderSize = 3
        Me.RuotaSx.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RuotaSx.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RuotaSx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RuotaSx.Image = CType(resources.GetObject("RuotaSx.Image"), System.Drawing.Image)
        Me.RuotaSx.Location = New System.Drawing.Point(529, 424)
        Me.RuotaSx.Name = "RuotaSx"
        Me.RuotaSx.Size = New System.Drawing.Size(65, 69)
        Me.RuotaSx.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.RuotaSx, "Ruota l'immagine di 90° a SINISTRA")
        Me.RuotaSx.UseVisualStyleBackColor = False
        '
        'AcqFile
        '
        Me.AcqFile.AutoSize = True
        Me.AcqFile.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.AcqFile.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.AcqFile.FlatAppearance.BorderSize = 3
        Me.AcqFile.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AcqFile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AcqFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AcqFile.Image = CType(resources.GetObject("AcqFile.Image"), System.Drawing.Image)
        Me.AcqFile.Location = New System.Drawing.Point(468, 103)
        Me.AcqFile.Name = "AcqFile"
        Me.AcqFile.Size = New System.Drawing.Size(126, 56)
        Me.AcqFile.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.AcqFile, "Carica un immagine da un file")
        Me.AcqFile.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Button1.BackgroundImage = My.Resources.Resources._exit
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 3
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(480, 560)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 97)
        Me.Button1.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.Button1, "Termina Scans")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'RISDPI
        '
        Me.RISDPI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RISDPI.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RISDPI.FormattingEnabled = True
        Me.RISDPI.Items.AddRange(New Object() {"100", "150", "200", "250", "300"})
        Me.RISDPI.Location = New System.Drawing.Point(15, 35)
        Me.RISDPI.Name = "RISDPI"
        Me.RISDPI.Size = New System.Drawing.Size(89, 25)
        Me.RISDPI.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.RISDPI, "Imposta la qualità dell'immagine")
        Me.RISDPI.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(12, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 15)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "RISOLUZIONE"
        Me.Label2.Visible = False
        '
        'RuotaDX
        '
        Me.RuotaDX.AutoSize = True
        Me.RuotaDX.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.RuotaDX.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.RuotaDX.FlatAppearance.BorderSize = 3
        Me.RuotaDX.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RuotaDX.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RuotaDX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RuotaDX.Image = CType(resources.GetObject("RuotaDX.Image"), System.Drawing.Image)
        Me.RuotaDX.Location = New System.Drawing.Point(468, 424)
        Me.RuotaDX.Name = "RuotaDX"
        Me.RuotaDX.Size = New System.Drawing.Size(65, 69)
        Me.RuotaDX.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.RuotaDX, "Ruota l'immagine di 90° a DESTRA")
        Me.RuotaDX.UseVisualStyleBackColor = False
        '
        'immagine
        '
        Me.immagine.BackColor = System.Drawing.Color.White
        Me.immagine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.immagine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.immagine.Location = New System.Drawing.Point(15, 71)
        Me.immagine.Margin = New System.Windows.Forms.Padding(0)
        Me.immagine.Name = "immagine"
        Me.immagine.Size = New System.Drawing.Size(425, 585)
        Me.immagine.TabIndex = 13
        Me.immagine.TabStop = False
        '
        'firma2
        '
        Me.firma2.BackColor = System.Drawing.Color.White
        Me.firma2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.firma2.Location = New System.Drawing.Point(625, 446)
        Me.firma2.Name = "firma2"
        Me.firma2.Size = New System.Drawing.Size(270, 54)
        Me.firma2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.firma2.TabIndex = 71
        Me.firma2.TabStop = False
        '
        'FotoCQC2
        '
        Me.FotoCQC2.BackColor = System.Drawing.Color.White
        Me.FotoCQC2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FotoCQC2.Location = New System.Drawing.Point(661, 69)
        Me.FotoCQC2.Name = "FotoCQC2"
        Me.FotoCQC2.Size = New System.Drawing.Size(200, 200)
        Me.FotoCQC2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FotoCQC2.TabIndex = 97
        Me.FotoCQC2.TabStop = False
        Me.FotoCQC2.Visible = False
        '
        'FOTOcqc
        '
        Me.FOTOcqc.BackColor = System.Drawing.Color.White
        Me.FOTOcqc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FOTOcqc.Location = New System.Drawing.Point(661, 69)
        Me.FOTOcqc.Name = "FOTOcqc"
        Me.FOTOcqc.Size = New System.Drawing.Size(200, 200)
        Me.FOTOcqc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FOTOcqc.TabIndex = 96
        Me.FOTOcqc.TabStop = False
        Me.FOTOcqc.Visible = False
        '
        'firma
        '
        Me.firma.BackColor = System.Drawing.Color.White
        Me.firma.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.firma.Location = New System.Drawing.Point(625, 445)
        Me.firma.Name = "firma"
        Me.firma.Size = New System.Drawing.Size(270, 54)
        Me.firma.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.firma.TabIndex = 25
        Me.firma.TabStop = False
        Me.firma.Visible = False
        '
        'PanModFirma
        '
        Me.PanModFirma.BackColor = System.Drawing.Color.Transparent
        Me.PanModFirma.Controls.Add(Me.GammaFirma)
        Me.PanModFirma.Controls.Add(Me.PictureBox4)
        Me.PanModFirma.Controls.Add(Me.PictureBox5)
        Me.PanModFirma.Controls.Add(Me.PictureBox6)
        Me.PanModFirma.Controls.Add(Me.ContrFirma)
        Me.PanModFirma.Controls.Add(Me.LumFirma)
        Me.PanModFirma.Controls.Add(Me.Label8)
        Me.PanModFirma.Controls.Add(Me.GommaFI)
        Me.PanModFirma.Location = New System.Drawing.Point(630, 511)
        Me.PanModFirma.Name = "PanModFirma"
        Me.PanModFirma.Size = New System.Drawing.Size(350, 150)
        Me.PanModFirma.TabIndex = 17
        Me.PanModFirma.Visible = False
        '
        'GammaFirma
        '
        Me.GammaFirma.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GammaFirma.Location = New System.Drawing.Point(59, 18)
        Me.GammaFirma.Maximum = 160
        Me.GammaFirma.Minimum = 4
        Me.GammaFirma.Name = "GammaFirma"
        Me.GammaFirma.Size = New System.Drawing.Size(172, 45)
        Me.GammaFirma.TabIndex = 0
        Me.GammaFirma.TickFrequency = 2
        Me.GammaFirma.TickStyle = System.Windows.Forms.TickStyle.None
        Me.ToolTip1.SetToolTip(Me.GammaFirma, "Regola la tonalità")
        Me.GammaFirma.Value = 20
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(27, 104)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 111
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Regola la luminosità")
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(27, 14)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 110
        Me.PictureBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "Regola la tonalità")
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(27, 58)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 109
        Me.PictureBox6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox6, "Regola il contrasto")
        '
        'ContrFirma
        '
        Me.ContrFirma.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ContrFirma.Location = New System.Drawing.Point(59, 64)
        Me.ContrFirma.Maximum = 80
        Me.ContrFirma.Minimum = 4
        Me.ContrFirma.Name = "ContrFirma"
        Me.ContrFirma.Size = New System.Drawing.Size(172, 45)
        Me.ContrFirma.TabIndex = 1
        Me.ContrFirma.TickFrequency = 2
        Me.ContrFirma.TickStyle = System.Windows.Forms.TickStyle.None
        Me.ToolTip1.SetToolTip(Me.ContrFirma, "Regola il contrasto")
        Me.ContrFirma.Value = 20
        '
        'LumFirma
        '
        Me.LumFirma.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LumFirma.LargeChange = 50
        Me.LumFirma.Location = New System.Drawing.Point(57, 110)
        Me.LumFirma.Maximum = 20
        Me.LumFirma.Minimum = -20
        Me.LumFirma.Name = "LumFirma"
        Me.LumFirma.Size = New System.Drawing.Size(172, 45)
        Me.LumFirma.SmallChange = 5
        Me.LumFirma.TabIndex = 2
        Me.LumFirma.TickStyle = System.Windows.Forms.TickStyle.None
        Me.ToolTip1.SetToolTip(Me.LumFirma, "Regola la luminosità")
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Image = CType(resources.GetObject("Label8.Image"), System.Drawing.Image)
        Me.Label8.Location = New System.Drawing.Point(268, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 36)
        Me.Label8.TabIndex = 89
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label8, "Visualizza la FIRMA ingrandita per effettuare cancellazioni")
        '
        'GommaFI
        '
        Me.GommaFI.AutoSize = True
        Me.GommaFI.Location = New System.Drawing.Point(314, 15)
        Me.GommaFI.Name = "GommaFI"
        Me.GommaFI.Size = New System.Drawing.Size(15, 14)
        Me.GommaFI.TabIndex = 91
        Me.ToolTip1.SetToolTip(Me.GommaFI, "Attiva lo strumento GOMMA per la FIRMA")
        Me.GommaFI.UseVisualStyleBackColor = True
        '
        'foto2
        '
        Me.foto2.BackColor = System.Drawing.Color.White
        Me.foto2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.foto2.Location = New System.Drawing.Point(661, 29)
        Me.foto2.Name = "foto2"
        Me.foto2.Size = New System.Drawing.Size(200, 240)
        Me.foto2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.foto2.TabIndex = 68
        Me.foto2.TabStop = False
        '
        'foto
        '
        Me.foto.BackColor = System.Drawing.Color.White
        Me.foto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.foto.Location = New System.Drawing.Point(661, 29)
        Me.foto.Name = "foto"
        Me.foto.Size = New System.Drawing.Size(200, 240)
        Me.foto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.foto.TabIndex = 17
        Me.foto.TabStop = False
        Me.foto.Visible = False
        '
        'PanModFoto
        '
        Me.PanModFoto.BackColor = System.Drawing.Color.Transparent
        Me.PanModFoto.Controls.Add(Me.PictureBox3)
        Me.PanModFoto.Controls.Add(Me.PictureBox2)
        Me.PanModFoto.Controls.Add(Me.PictureBox1)
        Me.PanModFoto.Controls.Add(Me.Label12)
        Me.PanModFoto.Controls.Add(Me.Label11)
        Me.PanModFoto.Controls.Add(Me.GammaFoto)
        Me.PanModFoto.Controls.Add(Me.contrFoto)
        Me.PanModFoto.Controls.Add(Me.Label6)
        Me.PanModFoto.Controls.Add(Me.GommaFo)
        Me.PanModFoto.Controls.Add(Me.lumFoto)
        Me.PanModFoto.Location = New System.Drawing.Point(653, 279)
        Me.PanModFoto.Name = "PanModFoto"
        Me.PanModFoto.Size = New System.Drawing.Size(327, 147)
        Me.PanModFoto.TabIndex = 14
        Me.PanModFoto.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(8, 10)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 105
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Tag = "Regola la tonalità"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 57)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 104
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 104)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 103
        Me.PictureBox1.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Image = CType(resources.GetObject("Label12.Image"), System.Drawing.Image)
        Me.Label12.Location = New System.Drawing.Point(9, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(0, 22)
        Me.Label12.TabIndex = 83
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label12, "Regola la luminosita contrasto della FOTO")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Image = CType(resources.GetObject("Label11.Image"), System.Drawing.Image)
        Me.Label11.Location = New System.Drawing.Point(9, 97)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(0, 22)
        Me.Label11.TabIndex = 81
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label11, "Regola il contrasto della FOTO")
        '
        'GammaFoto
        '
        Me.GammaFoto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GammaFoto.Location = New System.Drawing.Point(36, 18)
        Me.GammaFoto.Maximum = 160
        Me.GammaFoto.Minimum = 4
        Me.GammaFoto.Name = "GammaFoto"
        Me.GammaFoto.Size = New System.Drawing.Size(172, 45)
        Me.GammaFoto.TabIndex = 0
        Me.GammaFoto.TickFrequency = 2
        Me.GammaFoto.TickStyle = System.Windows.Forms.TickStyle.None
        Me.ToolTip1.SetToolTip(Me.GammaFoto, "Regola la tonalità")
        Me.GammaFoto.Value = 20
        '
        'contrFoto
        '
        Me.contrFoto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.contrFoto.Location = New System.Drawing.Point(36, 63)
        Me.contrFoto.Maximum = 80
        Me.contrFoto.Minimum = 4
        Me.contrFoto.Name = "contrFoto"
        Me.contrFoto.Size = New System.Drawing.Size(179, 45)
        Me.contrFoto.TabIndex = 1
        Me.contrFoto.TickFrequency = 2
        Me.contrFoto.TickStyle = System.Windows.Forms.TickStyle.None
        Me.ToolTip1.SetToolTip(Me.contrFoto, "Regola il contrasto")
        Me.contrFoto.Value = 20
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Image = CType(resources.GetObject("Label6.Image"), System.Drawing.Image)
        Me.Label6.Location = New System.Drawing.Point(248, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 36)
        Me.Label6.TabIndex = 88
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label6, "Regola il contrasto della FOTO")
        '
        'GommaFo
        '
        Me.GommaFo.AutoSize = True
        Me.GommaFo.Location = New System.Drawing.Point(295, 18)
        Me.GommaFo.Name = "GommaFo"
        Me.GommaFo.Size = New System.Drawing.Size(15, 14)
        Me.GommaFo.TabIndex = 90
        Me.ToolTip1.SetToolTip(Me.GommaFo, "Attiva lo strimento GOMMA per la FOTO")
        Me.GommaFo.UseVisualStyleBackColor = True
        '
        'lumFoto
        '
        Me.lumFoto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lumFoto.LargeChange = 50
        Me.lumFoto.Location = New System.Drawing.Point(36, 108)
        Me.lumFoto.Maximum = 20
        Me.lumFoto.Minimum = -20
        Me.lumFoto.Name = "lumFoto"
        Me.lumFoto.Size = New System.Drawing.Size(179, 45)
        Me.lumFoto.SmallChange = 5
        Me.lumFoto.TabIndex = 2
        Me.lumFoto.TickStyle = System.Windows.Forms.TickStyle.None
        Me.ToolTip1.SetToolTip(Me.lumFoto, "Regola la luminosità")
        '
        'BtmSelectScan
        '
        Me.BtmSelectScan.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.BtmSelectScan.Image = CType(resources.GetObject("BtmSelectScan.Image"), System.Drawing.Image)
        Me.BtmSelectScan.Location = New System.Drawing.Point(15, 31)
        Me.BtmSelectScan.Name = "BtmSelectScan"
        Me.BtmSelectScan.Size = New System.Drawing.Size(425, 36)
        Me.BtmSelectScan.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.BtmSelectScan, "Consente la selezione del dispositivo di acquisizione")
        Me.BtmSelectScan.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Yellow
        Me.Label19.Location = New System.Drawing.Point(136, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(203, 19)
        Me.Label19.TabIndex = 126
        Me.Label19.Text = "SELEZIONE DISPOSITIVO"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Yellow
        Me.Label17.Location = New System.Drawing.Point(117, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(93, 15)
        Me.Label17.TabIndex = 93
        Me.Label17.Text = "TIPO COLORE"
        Me.Label17.Visible = False
        '
        'fotogommata
        '
        Me.fotogommata.BackColor = System.Drawing.Color.White
        Me.fotogommata.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fotogommata.Location = New System.Drawing.Point(612, 416)
        Me.fotogommata.Name = "fotogommata"
        Me.fotogommata.Size = New System.Drawing.Size(400, 480)
        Me.fotogommata.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.fotogommata.TabIndex = 121
        Me.fotogommata.TabStop = False
        Me.fotogommata.Visible = False
        '
        'checkPat
        '
        Me.checkPat.BackgroundImage = My.Resources.Resources.checked
        Me.checkPat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.checkPat.Location = New System.Drawing.Point(458, 185)
        Me.checkPat.Name = "checkPat"
        Me.checkPat.Size = New System.Drawing.Size(35, 32)
        Me.checkPat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.checkPat.TabIndex = 127
        Me.checkPat.TabStop = False
        '
        'checkAdr
        '
        Me.checkAdr.BackgroundImage = My.Resources.Resources.checked
        Me.checkAdr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.checkAdr.Location = New System.Drawing.Point(458, 228)
        Me.checkAdr.Name = "checkAdr"
        Me.checkAdr.Size = New System.Drawing.Size(35, 32)
        Me.checkAdr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.checkAdr.TabIndex = 128
        Me.checkAdr.TabStop = False
        Me.checkAdr.Visible = False
        '
        'unChekPat
        '
        Me.unChekPat.BackgroundImage = My.Resources.Resources.uncheked
        Me.unChekPat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.unChekPat.Location = New System.Drawing.Point(458, 185)
        Me.unChekPat.Name = "unChekPat"
        Me.unChekPat.Size = New System.Drawing.Size(35, 32)
        Me.unChekPat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.unChekPat.TabIndex = 130
        Me.unChekPat.TabStop = False
        Me.unChekPat.Visible = False
        '
        'unCheckAdr
        '
        Me.unCheckAdr.BackgroundImage = My.Resources.Resources.uncheked
        Me.unCheckAdr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.unCheckAdr.Location = New System.Drawing.Point(458, 228)
        Me.unCheckAdr.Name = "unCheckAdr"
        Me.unCheckAdr.Size = New System.Drawing.Size(35, 32)
        Me.unCheckAdr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.unCheckAdr.TabIndex = 129
        Me.unCheckAdr.TabStop = False
        '
        'ADR
        '
        Me.ADR.AutoSize = True
        Me.ADR.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADR.ForeColor = System.Drawing.Color.White
        Me.ADR.Location = New System.Drawing.Point(473, 232)
        Me.ADR.Name = "ADR"
        Me.ADR.Size = New System.Drawing.Size(177, 26)
        Me.ADR.TabIndex = 132
        Me.ADR.TabStop = True
        Me.ADR.Text = "ADR/CQC CARD"
        Me.ADR.UseVisualStyleBackColor = True
        '
        'PAT
        '
        Me.PAT.AutoSize = True
        Me.PAT.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PAT.ForeColor = System.Drawing.Color.White
        Me.PAT.Location = New System.Drawing.Point(476, 189)
        Me.PAT.Name = "PAT"
        Me.PAT.Size = New System.Drawing.Size(117, 26)
        Me.PAT.TabIndex = 131
        Me.PAT.TabStop = True
        Me.PAT.Text = "PATENTE"
        Me.PAT.UseVisualStyleBackColor = True
        '
        'originale
        '
        Me.originale.Location = New System.Drawing.Point(1089, 73)
        Me.originale.Name = "originale"
        Me.originale.Size = New System.Drawing.Size(425, 585)
        Me.originale.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.originale.TabIndex = 21
        Me.originale.TabStop = False
        Me.originale.Visible = False
        '
        'ATTESA
        '
        Me.ATTESA.BackColor = System.Drawing.Color.Blue
        Me.ATTESA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ATTESA.Controls.Add(Me.Label4)
        Me.ATTESA.Location = New System.Drawing.Point(309, 39)
        Me.ATTESA.Name = "ATTESA"
        Me.ATTESA.Size = New System.Drawing.Size(475, 143)
        Me.ATTESA.TabIndex = 38
        Me.ATTESA.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(18, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(438, 24)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "ATTENDERE LA FINE DELL'ACQUISIZIONE"
        '
        'PanGomma
        '
        Me.PanGomma.BackColor = System.Drawing.Color.Navy
        Me.PanGomma.Controls.Add(Me.Label9)
        Me.PanGomma.Controls.Add(Me.dimgomfo)
        Me.PanGomma.Controls.Add(Me.Label14)
        Me.PanGomma.Controls.Add(Me.Button9)
        Me.PanGomma.Controls.Add(Me.btnconfgfoto)
        Me.PanGomma.Controls.Add(Me.PictGomma)
        Me.PanGomma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PanGomma.Location = New System.Drawing.Point(324, 13)
        Me.PanGomma.Name = "PanGomma"
        Me.PanGomma.Size = New System.Drawing.Size(445, 617)
        Me.PanGomma.TabIndex = 95
        Me.PanGomma.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Yellow
        Me.Label9.Location = New System.Drawing.Point(27, -2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(412, 32)
        Me.Label9.TabIndex = 99
        Me.Label9.Text = "Strumento Gomma"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dimgomfo
        '
        Me.dimgomfo.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dimgomfo.Location = New System.Drawing.Point(298, 551)
        Me.dimgomfo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.dimgomfo.Name = "dimgomfo"
        Me.dimgomfo.Size = New System.Drawing.Size(48, 29)
        Me.dimgomfo.TabIndex = 96
        Me.dimgomfo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.dimgomfo, "Regola la dimensione della gomma")
        Me.dimgomfo.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Yellow
        Me.Label14.Location = New System.Drawing.Point(90, 555)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(217, 20)
        Me.Label14.TabIndex = 100
        Me.Label14.Text = "Dimensione Gomma"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button9
        '
        Me.Button9.AutoSize = True
        Me.Button9.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(16, 534)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(68, 68)
        Me.Button9.TabIndex = 98
        Me.ToolTip1.SetToolTip(Me.Button9, "Annulla le operazioni effettuate ed esce")
        Me.Button9.UseVisualStyleBackColor = False
        '
        'btnconfgfoto
        '
        Me.btnconfgfoto.AutoSize = True
        Me.btnconfgfoto.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.btnconfgfoto.Image = CType(resources.GetObject("btnconfgfoto.Image"), System.Drawing.Image)
        Me.btnconfgfoto.Location = New System.Drawing.Point(364, 534)
        Me.btnconfgfoto.Name = "btnconfgfoto"
        Me.btnconfgfoto.Size = New System.Drawing.Size(68, 68)
        Me.btnconfgfoto.TabIndex = 97
        Me.ToolTip1.SetToolTip(Me.btnconfgfoto, "Conferma le immagini e le imposta in ISCRIZIONE")
        Me.btnconfgfoto.UseVisualStyleBackColor = False
        '
        'PictGomma
        '
        Me.PictGomma.BackColor = System.Drawing.Color.White
        Me.PictGomma.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictGomma.Location = New System.Drawing.Point(18, 33)
        Me.PictGomma.Name = "PictGomma"
        Me.PictGomma.Size = New System.Drawing.Size(400, 480)
        Me.PictGomma.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictGomma.TabIndex = 95
        Me.PictGomma.TabStop = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(863, 670)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(85, 30)
        Me.Button8.TabIndex = 29
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'dimgomfi
        '
        Me.dimgomfi.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dimgomfi.Location = New System.Drawing.Point(301, 256)
        Me.dimgomfi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.dimgomfi.Name = "dimgomfi"
        Me.dimgomfi.Size = New System.Drawing.Size(48, 29)
        Me.dimgomfi.TabIndex = 96
        Me.dimgomfi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.dimgomfi, "Regola la dimensione della gomma")
        Me.dimgomfi.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(22, 235)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(68, 68)
        Me.Button2.TabIndex = 98
        Me.ToolTip1.SetToolTip(Me.Button2, "Annulla le operazioni effettuate ed esce")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'btnconfgf
        '
        Me.btnconfgf.AutoSize = True
        Me.btnconfgf.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.btnconfgf.Image = CType(resources.GetObject("btnconfgf.Image"), System.Drawing.Image)
        Me.btnconfgf.Location = New System.Drawing.Point(359, 235)
        Me.btnconfgf.Name = "btnconfgf"
        Me.btnconfgf.Size = New System.Drawing.Size(68, 68)
        Me.btnconfgf.TabIndex = 97
        Me.ToolTip1.SetToolTip(Me.btnconfgf, "Conferma le immagini e le imposta in ISCRIZIONE")
        Me.btnconfgf.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.AutoSize = True
        Me.Button12.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(191, 70)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(87, 76)
        Me.Button12.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.Button12, "Interrompe la connessione")
        Me.Button12.UseVisualStyleBackColor = False
        '
        'PanFirma
        '
        Me.PanFirma.BackColor = System.Drawing.Color.Navy
        Me.PanFirma.Controls.Add(Me.btnconfgf)
        Me.PanFirma.Controls.Add(Me.FirmaGomma)
        Me.PanFirma.Controls.Add(Me.dimgomfi)
        Me.PanFirma.Controls.Add(Me.Label15)
        Me.PanFirma.Controls.Add(Me.Button2)
        Me.PanFirma.Controls.Add(Me.Label16)
        Me.PanFirma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PanFirma.Location = New System.Drawing.Point(323, 177)
        Me.PanFirma.Name = "PanFirma"
        Me.PanFirma.Size = New System.Drawing.Size(449, 316)
        Me.PanFirma.TabIndex = 96
        Me.PanFirma.Visible = False
        '
        'FirmaGomma
        '
        Me.FirmaGomma.BackColor = System.Drawing.Color.White
        Me.FirmaGomma.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FirmaGomma.Location = New System.Drawing.Point(43, 131)
        Me.FirmaGomma.Name = "FirmaGomma"
        Me.FirmaGomma.Size = New System.Drawing.Size(360, 72)
        Me.FirmaGomma.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FirmaGomma.TabIndex = 101
        Me.FirmaGomma.TabStop = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Yellow
        Me.Label15.Location = New System.Drawing.Point(103, 263)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(192, 20)
        Me.Label15.TabIndex = 100
        Me.Label15.Text = "Dimensione Gomma"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 24.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Yellow
        Me.Label16.Location = New System.Drawing.Point(15, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(412, 47)
        Me.Label16.TabIndex = 99
        Me.Label16.Text = "Strumento Gomma"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'attesa2
        '
        Me.attesa2.BackColor = System.Drawing.Color.Navy
        Me.attesa2.Controls.Add(Me.Button12)
        Me.attesa2.Controls.Add(Me.prgProgress)
        Me.attesa2.Controls.Add(Me.msgattesa)
        Me.attesa2.Font = New System.Drawing.Font("Times New Roman", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.attesa2.Location = New System.Drawing.Point(312, 41)
        Me.attesa2.Name = "attesa2"
        Me.attesa2.Size = New System.Drawing.Size(468, 158)
        Me.attesa2.TabIndex = 98
        Me.attesa2.TabStop = False
        Me.attesa2.Visible = False
        '
        'prgProgress
        '
        Me.prgProgress.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.prgProgress.Location = New System.Drawing.Point(11, 48)
        Me.prgProgress.Name = "prgProgress"
        Me.prgProgress.Size = New System.Drawing.Size(445, 16)
        Me.prgProgress.TabIndex = 26
        '
        'msgattesa
        '
        Me.msgattesa.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgattesa.ForeColor = System.Drawing.Color.White
        Me.msgattesa.Location = New System.Drawing.Point(6, 21)
        Me.msgattesa.Name = "msgattesa"
        Me.msgattesa.Size = New System.Drawing.Size(456, 24)
        Me.msgattesa.TabIndex = 25
        Me.msgattesa.Text = "Attendere Caricamento in Corso ......."
        Me.msgattesa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.HeaderText = "CODICE FISCALE"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn1.Width = 200
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn2.HeaderText = "TIPO IMMAGINE"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn3.HeaderText = "linkFoto"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Visible = False
        Me.DataGridViewTextBoxColumn3.Width = 190
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn4.HeaderText = "linkFoto"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 190
        '
        'scansione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1095, 670)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.originale)
        Me.Controls.Add(Me.base)
        Me.Controls.Add(Me.ATTESA)
        Me.Controls.Add(Me.attesa2)
        Me.Controls.Add(Me.PanGomma)
        Me.Controls.Add(Me.PanFirma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "scansione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.base.ResumeLayout(False)
        Me.base.PerformLayout()
        CType(Me.picDest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fotoPrimaGomma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.firmagommata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.firmaprimagomma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.saturaFirma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HueFirma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.saturafoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HueFoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.immagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.firma2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FotoCQC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FOTOcqc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.firma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanModFirma.ResumeLayout(False)
        Me.PanModFirma.PerformLayout()
        CType(Me.GammaFirma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContrFirma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LumFirma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.foto2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.foto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanModFoto.ResumeLayout(False)
        Me.PanModFoto.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GammaFoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.contrFoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lumFoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fotogommata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkPat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkAdr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.unChekPat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.unCheckAdr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.originale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ATTESA.ResumeLayout(False)
        Me.ATTESA.PerformLayout()
        Me.PanGomma.ResumeLayout(False)
        Me.PanGomma.PerformLayout()
        CType(Me.dimgomfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictGomma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dimgomfi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanFirma.ResumeLayout(False)
        Me.PanFirma.PerformLayout()
        CType(Me.FirmaGomma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.attesa2.ResumeLayout(False)
        Me.attesa2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
