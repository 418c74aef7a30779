<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBahnkarten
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBahnkarten))
        Me.btnDruck = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.lblDruckeKommentar = New System.Windows.Forms.Label()
        Me.lBl_aktSeite = New System.Windows.Forms.Label()
        Me.Llbl_von = New System.Windows.Forms.Label()
        Me.lbl_Seitenzahl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnDruck
        '
        Me.btnDruck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDruck.Location = New System.Drawing.Point(616, 395)
        Me.btnDruck.Name = "btnDruck"
        Me.btnDruck.Size = New System.Drawing.Size(130, 40)
        Me.btnDruck.TabIndex = 16
        Me.btnDruck.Text = "Drucken..."
        Me.btnDruck.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(45, 395)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(130, 40)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Abbruch, Ende"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(201, 3)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(400, 432)
        Me.PrintPreviewControl1.TabIndex = 14
        '
        'lblDruckeKommentar
        '
        Me.lblDruckeKommentar.AutoSize = True
        Me.lblDruckeKommentar.Location = New System.Drawing.Point(613, 323)
        Me.lblDruckeKommentar.Name = "lblDruckeKommentar"
        Me.lblDruckeKommentar.Size = New System.Drawing.Size(69, 13)
        Me.lblDruckeKommentar.TabIndex = 17
        Me.lblDruckeKommentar.Text = "Drucke Seite"
        '
        'lBl_aktSeite
        '
        Me.lBl_aktSeite.AutoSize = True
        Me.lBl_aktSeite.Location = New System.Drawing.Point(688, 323)
        Me.lBl_aktSeite.Name = "lBl_aktSeite"
        Me.lBl_aktSeite.Size = New System.Drawing.Size(13, 13)
        Me.lBl_aktSeite.TabIndex = 18
        Me.lBl_aktSeite.Text = "1"
        '
        'Llbl_von
        '
        Me.Llbl_von.AutoSize = True
        Me.Llbl_von.Location = New System.Drawing.Point(630, 345)
        Me.Llbl_von.Name = "Llbl_von"
        Me.Llbl_von.Size = New System.Drawing.Size(25, 13)
        Me.Llbl_von.TabIndex = 19
        Me.Llbl_von.Text = "von"
        '
        'lbl_Seitenzahl
        '
        Me.lbl_Seitenzahl.AutoSize = True
        Me.lbl_Seitenzahl.Location = New System.Drawing.Point(688, 345)
        Me.lbl_Seitenzahl.Name = "lbl_Seitenzahl"
        Me.lbl_Seitenzahl.Size = New System.Drawing.Size(13, 13)
        Me.lbl_Seitenzahl.TabIndex = 20
        Me.lbl_Seitenzahl.Text = "1"
        '
        'FrmBahnkarten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.lbl_Seitenzahl)
        Me.Controls.Add(Me.Llbl_von)
        Me.Controls.Add(Me.lBl_aktSeite)
        Me.Controls.Add(Me.lblDruckeKommentar)
        Me.Controls.Add(Me.btnDruck)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmBahnkarten"
        Me.Text = "frmBahnkarten"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDruck As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents lblDruckeKommentar As System.Windows.Forms.Label
    Friend WithEvents lBl_aktSeite As System.Windows.Forms.Label
    Friend WithEvents Llbl_von As System.Windows.Forms.Label
    Friend WithEvents lbl_Seitenzahl As System.Windows.Forms.Label
End Class
