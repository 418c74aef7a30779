<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmQuittungen
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmQuittungen))
        Me.btnDruckAufStandarddrucker = New System.Windows.Forms.Button()
        Me.btnAbbruch = New System.Windows.Forms.Button()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.btnDruck = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lbl_Seitenzahl = New System.Windows.Forms.Label()
        Me.Llbl_von = New System.Windows.Forms.Label()
        Me.lBl_aktSeite = New System.Windows.Forms.Label()
        Me.lblDruckeKommentar = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'btnDruckAufStandarddrucker
        '
        Me.btnDruckAufStandarddrucker.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnDruckAufStandarddrucker.Location = New System.Drawing.Point(618, 639)
        Me.btnDruckAufStandarddrucker.Name = "btnDruckAufStandarddrucker"
        Me.btnDruckAufStandarddrucker.Size = New System.Drawing.Size(130, 40)
        Me.btnDruckAufStandarddrucker.TabIndex = 8
        Me.btnDruckAufStandarddrucker.Text = "Drucken..."
        Me.btnDruckAufStandarddrucker.UseVisualStyleBackColor = true
        '
        'btnAbbruch
        '
        Me.btnAbbruch.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btnAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnAbbruch.Location = New System.Drawing.Point(70, 639)
        Me.btnAbbruch.Name = "btnAbbruch"
        Me.btnAbbruch.Size = New System.Drawing.Size(130, 40)
        Me.btnAbbruch.TabIndex = 7
        Me.btnAbbruch.Text = "Abbruch, Ende"
        Me.btnAbbruch.UseVisualStyleBackColor = true
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(161, 12)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(412, 528)
        Me.PrintPreviewControl1.TabIndex = 6
        '
        'btnDruck
        '
        Me.btnDruck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnDruck.Location = New System.Drawing.Point(667, 91)
        Me.btnDruck.Name = "btnDruck"
        Me.btnDruck.Size = New System.Drawing.Size(130, 40)
        Me.btnDruck.TabIndex = 11
        Me.btnDruck.Text = "Drucken..."
        Me.btnDruck.UseVisualStyleBackColor = true
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(667, 21)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(130, 40)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Abbruch, Ende"
        Me.btnCancel.UseVisualStyleBackColor = true
        '
        'lbl_Seitenzahl
        '
        Me.lbl_Seitenzahl.AutoSize = true
        Me.lbl_Seitenzahl.Location = New System.Drawing.Point(739, 484)
        Me.lbl_Seitenzahl.Name = "lbl_Seitenzahl"
        Me.lbl_Seitenzahl.Size = New System.Drawing.Size(13, 13)
        Me.lbl_Seitenzahl.TabIndex = 24
        Me.lbl_Seitenzahl.Text = "1"
        '
        'Llbl_von
        '
        Me.Llbl_von.AutoSize = true
        Me.Llbl_von.Location = New System.Drawing.Point(681, 484)
        Me.Llbl_von.Name = "Llbl_von"
        Me.Llbl_von.Size = New System.Drawing.Size(25, 13)
        Me.Llbl_von.TabIndex = 23
        Me.Llbl_von.Text = "von"
        '
        'lBl_aktSeite
        '
        Me.lBl_aktSeite.AutoSize = true
        Me.lBl_aktSeite.Location = New System.Drawing.Point(739, 462)
        Me.lBl_aktSeite.Name = "lBl_aktSeite"
        Me.lBl_aktSeite.Size = New System.Drawing.Size(13, 13)
        Me.lBl_aktSeite.TabIndex = 22
        Me.lBl_aktSeite.Text = "1"
        '
        'lblDruckeKommentar
        '
        Me.lblDruckeKommentar.AutoSize = true
        Me.lblDruckeKommentar.Location = New System.Drawing.Point(664, 462)
        Me.lblDruckeKommentar.Name = "lblDruckeKommentar"
        Me.lblDruckeKommentar.Size = New System.Drawing.Size(69, 13)
        Me.lblDruckeKommentar.TabIndex = 21
        Me.lblDruckeKommentar.Text = "Drucke Seite"
        '
        'FrmQuittungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(809, 552)
        Me.Controls.Add(Me.lbl_Seitenzahl)
        Me.Controls.Add(Me.Llbl_von)
        Me.Controls.Add(Me.lBl_aktSeite)
        Me.Controls.Add(Me.lblDruckeKommentar)
        Me.Controls.Add(Me.btnDruck)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDruckAufStandarddrucker)
        Me.Controls.Add(Me.btnAbbruch)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "FrmQuittungen"
        Me.Text = "Quittungen"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents btnDruckAufStandarddrucker As Button
    Friend WithEvents btnAbbruch As Button
    Friend WithEvents PrintPreviewControl1 As PrintPreviewControl
    Friend WithEvents btnDruck As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents lbl_Seitenzahl As Label
    Friend WithEvents Llbl_von As Label
    Friend WithEvents lBl_aktSeite As Label
    Friend WithEvents lblDruckeKommentar As Label
End Class
