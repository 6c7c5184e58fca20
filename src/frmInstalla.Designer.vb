<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInstalla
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInstalla))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblS1 = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblContabilita = New System.Windows.Forms.Label
        Me.pBarContabile = New System.Windows.Forms.ProgressBar
        Me.lbl6 = New System.Windows.Forms.Label
        Me.lbl4 = New System.Windows.Forms.Label
        Me.lbl3 = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.lbl1 = New System.Windows.Forms.Label
        Me.btnEsci = New System.Windows.Forms.Button
        Me.btnInstalla = New System.Windows.Forms.Button
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(6, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(395, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "n.b.: prima di inziare il download chiudere i programmi Dichiarativi"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblS1
        '
        Me.lblS1.AutoSize = True
        Me.lblS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblS1.ForeColor = System.Drawing.Color.Blue
        Me.lblS1.Location = New System.Drawing.Point(62, 22)
        Me.lblS1.Name = "lblS1"
        Me.lblS1.Size = New System.Drawing.Size(339, 24)
        Me.lblS1.TabIndex = 53
        Me.lblS1.Text = "Esempio s.a.s. - Servizi Software"
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(9, 9)
        Me.picLogo.Margin = New System.Windows.Forms.Padding(0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(50, 50)
        Me.picLogo.TabIndex = 52
        Me.picLogo.TabStop = False
        '
        'lblContabilita
        '
        Me.lblContabilita.AutoSize = True
        Me.lblContabilita.ForeColor = System.Drawing.Color.Blue
        Me.lblContabilita.Location = New System.Drawing.Point(368, 228)
        Me.lblContabilita.Name = "lblContabilita"
        Me.lblContabilita.Size = New System.Drawing.Size(33, 13)
        Me.lblContabilita.TabIndex = 51
        Me.lblContabilita.Text = "100%"
        Me.lblContabilita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pBarContabile
        '
        Me.pBarContabile.Location = New System.Drawing.Point(9, 222)
        Me.pBarContabile.Margin = New System.Windows.Forms.Padding(1)
        Me.pBarContabile.Name = "pBarContabile"
        Me.pBarContabile.Size = New System.Drawing.Size(353, 20)
        Me.pBarContabile.TabIndex = 50
        '
        'lbl6
        '
        Me.lbl6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6.ForeColor = System.Drawing.Color.Black
        Me.lbl6.Location = New System.Drawing.Point(9, 268)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(395, 13)
        Me.lbl6.TabIndex = 49
        Me.lbl6.Text = "Installazione completata. Si consiglia di abilitare l'antivirus"
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl4
        '
        Me.lbl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.ForeColor = System.Drawing.Color.Black
        Me.lbl4.Location = New System.Drawing.Point(6, 158)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(395, 13)
        Me.lbl4.TabIndex = 48
        Me.lbl4.Text = "Si consiglia di disabilitare l'antivirus per alcuni secondi"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl3
        '
        Me.lbl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.ForeColor = System.Drawing.Color.Black
        Me.lbl3.Location = New System.Drawing.Point(6, 132)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(395, 13)
        Me.lbl3.TabIndex = 47
        Me.lbl3.Text = "n.b. Alcuni antivirus segnalano i files come falsi positivi"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl2
        '
        Me.lbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.ForeColor = System.Drawing.Color.Blue
        Me.lbl2.Location = New System.Drawing.Point(6, 89)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(395, 13)
        Me.lbl2.TabIndex = 46
        Me.lbl2.Text = "collocandoli nella cartella C:\SSTUDIO\DICHIARA24"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl1
        '
        Me.lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.Blue
        Me.lbl1.Location = New System.Drawing.Point(6, 66)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(395, 13)
        Me.lbl1.TabIndex = 45
        Me.lbl1.Text = "Questa procedura installa i Dichiarativi 2024 di DorleVia"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEsci
        '
        Me.btnEsci.BackColor = System.Drawing.Color.White
        Me.btnEsci.Location = New System.Drawing.Point(123, 301)
        Me.btnEsci.Margin = New System.Windows.Forms.Padding(1)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(135, 23)
        Me.btnEsci.TabIndex = 44
        Me.btnEsci.Text = "Premere per uscire"
        Me.btnEsci.UseVisualStyleBackColor = False
        '
        'btnInstalla
        '
        Me.btnInstalla.BackColor = System.Drawing.Color.White
        Me.btnInstalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInstalla.Location = New System.Drawing.Point(120, 183)
        Me.btnInstalla.Margin = New System.Windows.Forms.Padding(1)
        Me.btnInstalla.Name = "btnInstalla"
        Me.btnInstalla.Size = New System.Drawing.Size(173, 23)
        Me.btnInstalla.TabIndex = 43
        Me.btnInstalla.Text = "Installa Dichiarativi"
        Me.btnInstalla.UseVisualStyleBackColor = False
        '
        'frmInstalla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6, 13)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(800, 546)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblS1)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lblContabilita)
        Me.Controls.Add(Me.pBarContabile)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnInstalla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmInstalla"
        Me.Text = "frmInstalla"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblS1 As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblContabilita As System.Windows.Forms.Label
    Friend WithEvents pBarContabile As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents btnInstalla As System.Windows.Forms.Button
End Class
