<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class msgeca
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(msgeca))
        Me.base = New System.Windows.Forms.Panel()
        Me.btnInstalla = New System.Windows.Forms.Button()
        Me.btndownload = New System.Windows.Forms.Button()
        Me.BtmBack = New System.Windows.Forms.Button()
        Me.avviso = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.documentodastampare = New System.Drawing.Printing.PrintDocument()
        Me.impostapagina = New System.Windows.Forms.PageSetupDialog()
        Me.finestrastampa = New System.Windows.Forms.PrintDialog()
        Me.finestraanteprima = New System.Windows.Forms.PrintPreviewDialog()
        Me.attesa = New System.Windows.Forms.GroupBox()
        Me.prgProgress = New System.Windows.Forms.ProgressBar()
        Me.msgattesa = New System.Windows.Forms.Label()
        Me.base.SuspendLayout()
        Me.attesa.SuspendLayout()
        Me.SuspendLayout()
        '
        'base
        '
        Me.base.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.base.Controls.Add(Me.btndownload)
        Me.base.Controls.Add(Me.BtmBack)
        Me.base.Controls.Add(Me.avviso)
        Me.base.Controls.Add(Me.btnInstalla)
        Me.base.Location = New System.Drawing.Point(3, 10)
        Me.base.Name = "base"
        Me.base.Size = New System.Drawing.Size(674, 332)
        Me.base.TabIndex = 0
        '
        'btnInstalla
        '
        Me.btnInstalla.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.btnInstalla.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnInstalla.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnInstalla.FlatAppearance.BorderSize = 3
        Me.btnInstalla.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnInstalla.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnInstalla.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInstalla.Image = CType(resources.GetObject("btnInstalla.Image"), System.Drawing.Image)
        Me.btnInstalla.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnInstalla.Location = New System.Drawing.Point(573, 249)
        Me.btnInstalla.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnInstalla.Name = "btnInstalla"
        Me.btnInstalla.Size = New System.Drawing.Size(101, 83)
        Me.btnInstalla.TabIndex = 50
        Me.btnInstalla.Text = "INSTALLA"
        Me.btnInstalla.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnInstalla, "Avvia l'installazione dell'aggiornamento")
        Me.btnInstalla.UseVisualStyleBackColor = False
        Me.btnInstalla.Visible = False
        '
        'btndownload
        '
        Me.btndownload.AutoSize = True
        Me.btndownload.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.btndownload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btndownload.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btndownload.FlatAppearance.BorderSize = 3
        Me.btndownload.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btndownload.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btndownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btndownload.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndownload.Image = CType(resources.GetObject("btndownload.Image"), System.Drawing.Image)
        Me.btndownload.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btndownload.Location = New System.Drawing.Point(574, 249)
        Me.btndownload.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btndownload.Name = "btndownload"
        Me.btndownload.Size = New System.Drawing.Size(100, 83)
        Me.btndownload.TabIndex = 3
        Me.btndownload.Text = "DOWNLOAD"
        Me.btndownload.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btndownload, "Avvia download dell'aggiornamento")
        Me.btndownload.UseVisualStyleBackColor = False
        Me.btndownload.Visible = False
        '
        'BtmBack
        '
        Me.BtmBack.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.BtmBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtmBack.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtmBack.FlatAppearance.BorderSize = 3
        Me.BtmBack.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtmBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtmBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtmBack.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtmBack.Image = CType(resources.GetObject("BtmBack.Image"), System.Drawing.Image)
        Me.BtmBack.Location = New System.Drawing.Point(4, 249)
        Me.BtmBack.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtmBack.Name = "BtmBack"
        Me.BtmBack.Size = New System.Drawing.Size(101, 83)
        Me.BtmBack.TabIndex = 0
        Me.BtmBack.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtmBack, "Torna indietro")
        Me.BtmBack.UseVisualStyleBackColor = False
        '
        'avviso
        '
        Me.avviso.Font = New System.Drawing.Font("Times New Roman", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.avviso.ForeColor = System.Drawing.Color.White
        Me.avviso.Location = New System.Drawing.Point(7, 9)
        Me.avviso.Name = "avviso"
        Me.avviso.Size = New System.Drawing.Size(661, 219)
        Me.avviso.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderSize = 3
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(191, 70)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 82)
        Me.Button2.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.Button2, "Interrompe la connessione")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'finestrastampa
        '
        Me.finestrastampa.UseEXDialog = True
        '
        'finestraanteprima
        '
        Me.finestraanteprima.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.finestraanteprima.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.finestraanteprima.ClientSize = New System.Drawing.Size(400, 300)
        Me.finestraanteprima.Enabled = True
        Me.finestraanteprima.Icon = CType(resources.GetObject("finestraanteprima.Icon"), System.Drawing.Icon)
        Me.finestraanteprima.Name = "PrintPreviewDialog1"
        Me.finestraanteprima.Visible = False
        '
        'attesa
        '
        Me.attesa.BackColor = System.Drawing.Color.Navy
        Me.attesa.Controls.Add(Me.Button2)
        Me.attesa.Controls.Add(Me.prgProgress)
        Me.attesa.Controls.Add(Me.msgattesa)
        Me.attesa.Font = New System.Drawing.Font("Times New Roman", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.attesa.Location = New System.Drawing.Point(107, 27)
        Me.attesa.Name = "attesa"
        Me.attesa.Size = New System.Drawing.Size(468, 158)
        Me.attesa.TabIndex = 26
        Me.attesa.TabStop = False
        Me.attesa.Visible = False
        '
        'prgProgress
        '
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
        Me.msgattesa.Text = "Attendere, Download Aggiornamento in corso ....."
        Me.msgattesa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msgeca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(683, 347)
        Me.ControlBox = False
        Me.Controls.Add(Me.attesa)
        Me.Controls.Add(Me.base)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "msgeca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ge.C.A. Future"
        Me.base.ResumeLayout(False)
        Me.base.PerformLayout()
        Me.attesa.ResumeLayout(False)
        Me.attesa.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents base As System.Windows.Forms.Panel
    Friend WithEvents avviso As System.Windows.Forms.Label
    Friend WithEvents BtmBack As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents documentodastampare As System.Drawing.Printing.PrintDocument
    Friend WithEvents impostapagina As System.Windows.Forms.PageSetupDialog
    Friend WithEvents finestrastampa As System.Windows.Forms.PrintDialog
    Friend WithEvents finestraanteprima As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents btnInstalla As System.Windows.Forms.Button
    Friend WithEvents btndownload As System.Windows.Forms.Button
    Friend WithEvents attesa As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents prgProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents msgattesa As System.Windows.Forms.Label
End Class
