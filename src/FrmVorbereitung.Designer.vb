<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmVorbereitung
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVorbereitung))
        Me.txtUeber1 = New System.Windows.Forms.TextBox()
        Me.lblStartNr = New System.Windows.Forms.Label()
        Me.txtUeber2 = New System.Windows.Forms.TextBox()
        Me.lblUber2 = New System.Windows.Forms.Label()
        Me.txtUeber3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUeber4 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblBahnenText = New System.Windows.Forms.Label()
        Me.TxtWBL = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LbllMannschaftenText = New System.Windows.Forms.Label()
        Me.LblMannschaften = New System.Windows.Forms.Label()
        Me.LblBahnen = New System.Windows.Forms.Label()
        Me.TxtRechenbuero = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnAbbruch = New System.Windows.Forms.Button()
        Me.TxtSchieri = New System.Windows.Forms.TextBox()
        Me.LblSchiedsrichter = New System.Windows.Forms.Label()
        Me.LblHeaderMannschaften = New System.Windows.Forms.Label()
        Me.ListMannschaften = New System.Windows.Forms.ListBox()
        Me.ListBahnen = New System.Windows.Forms.ListBox()
        Me.LblHeaderBahnen = New System.Windows.Forms.Label()
        Me.TxtKommentar = New System.Windows.Forms.TextBox()
        Me.BtnSpeichern = New System.Windows.Forms.Button()
        Me.Lbl_DateiKuerzel = New System.Windows.Forms.Label()
        Me.TxtDateiKuerzel = New System.Windows.Forms.TextBox()
        Me.BtnLaden = New System.Windows.Forms.Button()
        Me.LblPreis = New System.Windows.Forms.Label()
        Me.TxtStartGeld = New System.Windows.Forms.TextBox()
        Me.PictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.BtnLoadLogo = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtVeranstalter = New System.Windows.Forms.TextBox()
        Me.LblVeranstalter = New System.Windows.Forms.Label()
        Me.LblImage = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBoxLogoR = New System.Windows.Forms.PictureBox()
        Me.btnLogoR = New System.Windows.Forms.Button()
        Me.btnLogoR_Clear = New System.Windows.Forms.Button()
        Dim TextStartgeld_Kommentar As System.Windows.Forms.TextBox
        TextStartgeld_Kommentar = New System.Windows.Forms.TextBox()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxLogoR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtUeber1
        '
        Me.txtUeber1.BackColor = System.Drawing.Color.LightSalmon
        Me.txtUeber1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUeber1.Location = New System.Drawing.Point(147, 56)
        Me.txtUeber1.MaxLength = 44
        Me.txtUeber1.Name = "txtUeber1"
        Me.txtUeber1.Size = New System.Drawing.Size(339, 26)
        Me.txtUeber1.TabIndex = 2
        '
        'lblStartNr
        '
        Me.lblStartNr.AutoSize = True
        Me.lblStartNr.Location = New System.Drawing.Point(23, 69)
        Me.lblStartNr.Name = "lblStartNr"
        Me.lblStartNr.Size = New System.Drawing.Size(98, 13)
        Me.lblStartNr.TabIndex = 2
        Me.lblStartNr.Text = "Turnierüberschrift 1"
        '
        'txtUeber2
        '
        Me.txtUeber2.BackColor = System.Drawing.SystemColors.Window
        Me.txtUeber2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUeber2.Location = New System.Drawing.Point(147, 104)
        Me.txtUeber2.MaxLength = 44
        Me.txtUeber2.Name = "txtUeber2"
        Me.txtUeber2.Size = New System.Drawing.Size(339, 26)
        Me.txtUeber2.TabIndex = 3
        '
        'lblUber2
        '
        Me.lblUber2.AutoSize = True
        Me.lblUber2.Location = New System.Drawing.Point(23, 115)
        Me.lblUber2.Name = "lblUber2"
        Me.lblUber2.Size = New System.Drawing.Size(98, 13)
        Me.lblUber2.TabIndex = 4
        Me.lblUber2.Text = "Turnierüberschrift 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtUeber3
        '
        Me.txtUeber3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUeber3.Location = New System.Drawing.Point(147, 150)
        Me.txtUeber3.MaxLength = 44
        Me.txtUeber3.Name = "txtUeber3"
        Me.txtUeber3.Size = New System.Drawing.Size(339, 26)
        Me.txtUeber3.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 158)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 26)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Turnierüberschrift 3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtUeber4
        '
        Me.txtUeber4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUeber4.Location = New System.Drawing.Point(147, 196)
        Me.txtUeber4.MaxLength = 44
        Me.txtUeber4.Name = "txtUeber4"
        Me.txtUeber4.Size = New System.Drawing.Size(339, 26)
        Me.txtUeber4.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 204)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 26)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Turnierüberschrift 4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblBahnenText
        '
        Me.lblBahnenText.AutoSize = True
        Me.lblBahnenText.Location = New System.Drawing.Point(594, 238)
        Me.lblBahnenText.Name = "lblBahnenText"
        Me.lblBahnenText.Size = New System.Drawing.Size(22, 13)
        Me.lblBahnenText.TabIndex = 12
        Me.lblBahnenText.Text = "auf"
        '
        'TxtWBL
        '
        Me.TxtWBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtWBL.Location = New System.Drawing.Point(147, 233)
        Me.TxtWBL.MaxLength = 35
        Me.TxtWBL.Name = "TxtWBL"
        Me.TxtWBL.Size = New System.Drawing.Size(264, 22)
        Me.TxtWBL.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 238)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 26)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Wettbewerbsleiter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LbllMannschaftenText
        '
        Me.LbllMannschaftenText.AutoSize = True
        Me.LbllMannschaftenText.Location = New System.Drawing.Point(509, 238)
        Me.LbllMannschaftenText.Name = "LbllMannschaftenText"
        Me.LbllMannschaftenText.Size = New System.Drawing.Size(57, 13)
        Me.LbllMannschaftenText.TabIndex = 15
        Me.LbllMannschaftenText.Text = " SpielPlan:"
        '
        'LblMannschaften
        '
        Me.LblMannschaften.AutoSize = True
        Me.LblMannschaften.Location = New System.Drawing.Point(572, 238)
        Me.LblMannschaften.Name = "LblMannschaften"
        Me.LblMannschaften.Size = New System.Drawing.Size(16, 13)
        Me.LblMannschaften.TabIndex = 16
        Me.LblMannschaften.Text = " 7"
        '
        'LblBahnen
        '
        Me.LblBahnen.AutoSize = True
        Me.LblBahnen.Location = New System.Drawing.Point(622, 238)
        Me.LblBahnen.Name = "LblBahnen"
        Me.LblBahnen.Size = New System.Drawing.Size(16, 13)
        Me.LblBahnen.TabIndex = 17
        Me.LblBahnen.Text = " 3"
        '
        'TxtRechenbuero
        '
        Me.TxtRechenbuero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRechenbuero.Location = New System.Drawing.Point(147, 300)
        Me.TxtRechenbuero.MaxLength = 35
        Me.TxtRechenbuero.Name = "TxtRechenbuero"
        Me.TxtRechenbuero.Size = New System.Drawing.Size(264, 22)
        Me.TxtRechenbuero.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 312)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Rechenbüro"
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(842, 437)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 17
        Me.BtnOK.Text = "&OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnAbbruch
        '
        Me.BtnAbbruch.Location = New System.Drawing.Point(746, 437)
        Me.BtnAbbruch.Name = "BtnAbbruch"
        Me.BtnAbbruch.Size = New System.Drawing.Size(75, 23)
        Me.BtnAbbruch.TabIndex = 16
        Me.BtnAbbruch.Text = "&Abbruch"
        Me.BtnAbbruch.UseVisualStyleBackColor = True
        '
        'TxtSchieri
        '
        Me.TxtSchieri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSchieri.Location = New System.Drawing.Point(147, 269)
        Me.TxtSchieri.MaxLength = 35
        Me.TxtSchieri.Name = "TxtSchieri"
        Me.TxtSchieri.Size = New System.Drawing.Size(264, 22)
        Me.TxtSchieri.TabIndex = 7
        '
        'LblSchiedsrichter
        '
        Me.LblSchiedsrichter.AutoSize = True
        Me.LblSchiedsrichter.Location = New System.Drawing.Point(23, 269)
        Me.LblSchiedsrichter.Name = "LblSchiedsrichter"
        Me.LblSchiedsrichter.Size = New System.Drawing.Size(74, 13)
        Me.LblSchiedsrichter.TabIndex = 22
        Me.LblSchiedsrichter.Text = "Schiedsrichter"
        '
        'LblHeaderMannschaften
        '
        Me.LblHeaderMannschaften.AutoSize = True
        Me.LblHeaderMannschaften.Location = New System.Drawing.Point(578, 11)
        Me.LblHeaderMannschaften.Name = "LblHeaderMannschaften"
        Me.LblHeaderMannschaften.Size = New System.Drawing.Size(75, 13)
        Me.LblHeaderMannschaften.TabIndex = 25
        Me.LblHeaderMannschaften.Text = "Mannschaften"
        '
        'ListMannschaften
        '
        Me.ListMannschaften.BackColor = System.Drawing.Color.LightSalmon
        Me.ListMannschaften.DisplayMember = "4"
        Me.ListMannschaften.FormattingEnabled = True
        Me.ListMannschaften.Items.AddRange(New Object() {"2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})
        Me.ListMannschaften.Location = New System.Drawing.Point(581, 35)
        Me.ListMannschaften.Name = "ListMannschaften"
        Me.ListMannschaften.Size = New System.Drawing.Size(43, 186)
        Me.ListMannschaften.TabIndex = 13
        Me.ListMannschaften.ValueMember = "3"
        '
        'ListBahnen
        '
        Me.ListBahnen.BackColor = System.Drawing.Color.LightSalmon
        Me.ListBahnen.FormattingEnabled = True
        Me.ListBahnen.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7"})
        Me.ListBahnen.Location = New System.Drawing.Point(653, 35)
        Me.ListBahnen.Name = "ListBahnen"
        Me.ListBahnen.Size = New System.Drawing.Size(36, 95)
        Me.ListBahnen.TabIndex = 14
        '
        'LblHeaderBahnen
        '
        Me.LblHeaderBahnen.AutoSize = True
        Me.LblHeaderBahnen.Location = New System.Drawing.Point(674, 11)
        Me.LblHeaderBahnen.Name = "LblHeaderBahnen"
        Me.LblHeaderBahnen.Size = New System.Drawing.Size(44, 13)
        Me.LblHeaderBahnen.TabIndex = 28
        Me.LblHeaderBahnen.Text = "Bahnen"
        '
        'TxtKommentar
        '
        Me.TxtKommentar.BackColor = System.Drawing.SystemColors.Info
        Me.TxtKommentar.Location = New System.Drawing.Point(736, 35)
        Me.TxtKommentar.Multiline = True
        Me.TxtKommentar.Name = "TxtKommentar"
        Me.TxtKommentar.Size = New System.Drawing.Size(181, 95)
        Me.TxtKommentar.TabIndex = 29
        Me.TxtKommentar.Text = "Die rot.markierten Felder sind ""Pflichtfelder"" und müssen mit sinnvollen Werten bes" &
    "chrieben werden."
        '
        'BtnSpeichern
        '
        Me.BtnSpeichern.Location = New System.Drawing.Point(305, 437)
        Me.BtnSpeichern.Name = "BtnSpeichern"
        Me.BtnSpeichern.Size = New System.Drawing.Size(106, 23)
        Me.BtnSpeichern.TabIndex = 12
        Me.BtnSpeichern.Text = "speichern &Unter"
        Me.BtnSpeichern.UseVisualStyleBackColor = True
        '
        'Lbl_DateiKuerzel
        '
        Me.Lbl_DateiKuerzel.AutoSize = True
        Me.Lbl_DateiKuerzel.Location = New System.Drawing.Point(23, 349)
        Me.Lbl_DateiKuerzel.Name = "Lbl_DateiKuerzel"
        Me.Lbl_DateiKuerzel.Size = New System.Drawing.Size(60, 13)
        Me.Lbl_DateiKuerzel.TabIndex = 31
        Me.Lbl_DateiKuerzel.Text = "Dateikürzel"
        '
        'TxtDateiKuerzel
        '
        Me.TxtDateiKuerzel.BackColor = System.Drawing.Color.LightSalmon
        Me.TxtDateiKuerzel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDateiKuerzel.Location = New System.Drawing.Point(147, 344)
        Me.TxtDateiKuerzel.MaxLength = 15
        Me.TxtDateiKuerzel.Name = "TxtDateiKuerzel"
        Me.TxtDateiKuerzel.Size = New System.Drawing.Size(177, 22)
        Me.TxtDateiKuerzel.TabIndex = 9
        '
        'BtnLaden
        '
        Me.BtnLaden.Location = New System.Drawing.Point(147, 437)
        Me.BtnLaden.Name = "BtnLaden"
        Me.BtnLaden.Size = New System.Drawing.Size(95, 23)
        Me.BtnLaden.TabIndex = 10
        Me.BtnLaden.Text = "&Turnier laden"
        Me.BtnLaden.UseVisualStyleBackColor = True
        '
        'LblPreis
        '
        Me.LblPreis.AutoSize = True
        Me.LblPreis.Location = New System.Drawing.Point(417, 349)
        Me.LblPreis.Name = "LblPreis"
        Me.LblPreis.Size = New System.Drawing.Size(69, 13)
        Me.LblPreis.TabIndex = 34
        Me.LblPreis.Text = "Startgeld in €"
        '
        'TxtStartGeld
        '
        Me.TxtStartGeld.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtStartGeld.ForeColor = System.Drawing.Color.Black
        Me.TxtStartGeld.Location = New System.Drawing.Point(354, 344)
        Me.TxtStartGeld.MaxLength = 5
        Me.TxtStartGeld.Name = "TxtStartGeld"
        Me.TxtStartGeld.Size = New System.Drawing.Size(57, 22)
        Me.TxtStartGeld.TabIndex = 11
        Me.TxtStartGeld.Text = "0,00"
        Me.TxtStartGeld.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBoxLogo
        '
        Me.PictureBoxLogo.Location = New System.Drawing.Point(653, 167)
        Me.PictureBoxLogo.Name = "PictureBoxLogo"
        Me.PictureBoxLogo.Size = New System.Drawing.Size(120, 186)
        Me.PictureBoxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxLogo.TabIndex = 37
        Me.PictureBoxLogo.TabStop = False
        '
        'BtnLoadLogo
        '
        Me.BtnLoadLogo.Location = New System.Drawing.Point(653, 359)
        Me.BtnLoadLogo.Name = "BtnLoadLogo"
        Me.BtnLoadLogo.Size = New System.Drawing.Size(97, 23)
        Me.BtnLoadLogo.TabIndex = 15
        Me.BtnLoadLogo.Text = "&Logo importieren"
        Me.BtnLoadLogo.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(417, 442)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = " neuem Namen."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(417, 393)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 13)
        Me.Label6.TabIndex = 42
        '
        'TxtVeranstalter
        '
        Me.TxtVeranstalter.BackColor = System.Drawing.Color.LightSalmon
        Me.TxtVeranstalter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVeranstalter.Location = New System.Drawing.Point(147, 13)
        Me.TxtVeranstalter.MaxLength = 44
        Me.TxtVeranstalter.Name = "TxtVeranstalter"
        Me.TxtVeranstalter.Size = New System.Drawing.Size(339, 26)
        Me.TxtVeranstalter.TabIndex = 1
        '
        'LblVeranstalter
        '
        Me.LblVeranstalter.AutoSize = True
        Me.LblVeranstalter.Location = New System.Drawing.Point(26, 21)
        Me.LblVeranstalter.Name = "LblVeranstalter"
        Me.LblVeranstalter.Size = New System.Drawing.Size(63, 13)
        Me.LblVeranstalter.TabIndex = 43
        Me.LblVeranstalter.Text = "Veranstalter"
        '
        'LblImage
        '
        Me.LblImage.AutoSize = True
        Me.LblImage.Location = New System.Drawing.Point(717, 150)
        Me.LblImage.Name = "LblImage"
        Me.LblImage.Size = New System.Drawing.Size(148, 13)
        Me.LblImage.TabIndex = 44
        Me.LblImage.Text = "Logo links und optional rechts"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(597, 478)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 23)
        Me.Button1.TabIndex = 45
        Me.Button1.Text = "&Logo importieren"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBoxLogoR
        '
        Me.PictureBoxLogoR.Location = New System.Drawing.Point(797, 167)
        Me.PictureBoxLogoR.Name = "PictureBoxLogoR"
        Me.PictureBoxLogoR.Size = New System.Drawing.Size(120, 186)
        Me.PictureBoxLogoR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxLogoR.TabIndex = 46
        Me.PictureBoxLogoR.TabStop = False
        '
        'btnLogoR
        '
        Me.btnLogoR.Location = New System.Drawing.Point(797, 362)
        Me.btnLogoR.Name = "btnLogoR"
        Me.btnLogoR.Size = New System.Drawing.Size(120, 23)
        Me.btnLogoR.TabIndex = 47
        Me.btnLogoR.Text = "&Logo rechts importieren"
        Me.btnLogoR.UseVisualStyleBackColor = True
        '
        'btnLogoR_Clear
        '
        Me.btnLogoR_Clear.Location = New System.Drawing.Point(797, 391)
        Me.btnLogoR_Clear.Name = "btnLogoR_Clear"
        Me.btnLogoR_Clear.Size = New System.Drawing.Size(120, 23)
        Me.btnLogoR_Clear.TabIndex = 48
        Me.btnLogoR_Clear.Text = "&Logo rechts löschen"
        Me.btnLogoR_Clear.UseVisualStyleBackColor = True
        '
        'TextStartgeld_Kommentar
        '
        TextStartgeld_Kommentar.BackColor = System.Drawing.Color.Yellow
        TextStartgeld_Kommentar.ForeColor = System.Drawing.SystemColors.WindowText
        TextStartgeld_Kommentar.Location = New System.Drawing.Point(324, 377)
        TextStartgeld_Kommentar.Multiline = True
        TextStartgeld_Kommentar.Name = "TextStartgeld_Kommentar"
        TextStartgeld_Kommentar.Size = New System.Drawing.Size(127, 29)
        TextStartgeld_Kommentar.TabIndex = 49
        TextStartgeld_Kommentar.Text = "nur ganze Euro"
        TextStartgeld_Kommentar.Visible = False
        '
        'FrmVorbereitung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(951, 472)
        Me.Controls.Add(TextStartgeld_Kommentar)
        Me.Controls.Add(Me.btnLogoR_Clear)
        Me.Controls.Add(Me.btnLogoR)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBoxLogoR)
        Me.Controls.Add(Me.LblImage)
        Me.Controls.Add(Me.TxtVeranstalter)
        Me.Controls.Add(Me.LblVeranstalter)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnLoadLogo)
        Me.Controls.Add(Me.PictureBoxLogo)
        Me.Controls.Add(Me.TxtStartGeld)
        Me.Controls.Add(Me.LblPreis)
        Me.Controls.Add(Me.BtnLaden)
        Me.Controls.Add(Me.TxtDateiKuerzel)
        Me.Controls.Add(Me.Lbl_DateiKuerzel)
        Me.Controls.Add(Me.BtnSpeichern)
        Me.Controls.Add(Me.TxtKommentar)
        Me.Controls.Add(Me.LblHeaderBahnen)
        Me.Controls.Add(Me.ListBahnen)
        Me.Controls.Add(Me.ListMannschaften)
        Me.Controls.Add(Me.LblHeaderMannschaften)
        Me.Controls.Add(Me.TxtSchieri)
        Me.Controls.Add(Me.LblSchiedsrichter)
        Me.Controls.Add(Me.BtnAbbruch)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TxtRechenbuero)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblBahnen)
        Me.Controls.Add(Me.LblMannschaften)
        Me.Controls.Add(Me.LbllMannschaftenText)
        Me.Controls.Add(Me.TxtWBL)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblBahnenText)
        Me.Controls.Add(Me.txtUeber4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtUeber3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtUeber2)
        Me.Controls.Add(Me.lblUber2)
        Me.Controls.Add(Me.txtUeber1)
        Me.Controls.Add(Me.lblStartNr)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmVorbereitung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Turnier anlegen"
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxLogoR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUeber1 As TextBox
    Friend WithEvents lblStartNr As Label
    Friend WithEvents txtUeber2 As TextBox
    Friend WithEvents lblUber2 As Label
    Friend WithEvents txtUeber3 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtUeber4 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents lblBahnenText As Label
    Friend WithEvents TxtWBL As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents LbllMannschaftenText As Label
    Friend WithEvents LblMannschaften As Label
    Friend WithEvents LblBahnen As Label
    Friend WithEvents TxtRechenbuero As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents BtnOK As Button
    Friend WithEvents BtnAbbruch As Button
    Friend WithEvents TxtSchieri As TextBox
    Friend WithEvents LblSchiedsrichter As Label
    Friend WithEvents LblHeaderMannschaften As Label
    Friend WithEvents ListMannschaften As ListBox
    Friend WithEvents ListBahnen As ListBox
    Friend WithEvents LblHeaderBahnen As Label
    Friend WithEvents TxtKommentar As TextBox
    Friend WithEvents BtnSpeichern As Button
    Friend WithEvents Lbl_DateiKuerzel As Label
    Friend WithEvents TxtDateiKuerzel As TextBox
    Friend WithEvents BtnLaden As Button
    Friend WithEvents LblPreis As Label
    Friend WithEvents TxtStartGeld As TextBox
    Friend WithEvents PictureBoxLogo As PictureBox
    Friend WithEvents BtnLoadLogo As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtVeranstalter As TextBox
    Friend WithEvents LblVeranstalter As Label
    Friend WithEvents LblImage As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents PictureBoxLogoR As PictureBox
    Friend WithEvents btnLogoR As Button
    Friend WithEvents btnLogoR_Clear As Button
End Class
