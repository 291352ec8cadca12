<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLingue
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLingue))
        Me.btnOK = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.lblOK = New System.Windows.Forms.Label()
        Me.optInglese = New System.Windows.Forms.RadioButton()
        Me.optTedesco = New System.Windows.Forms.RadioButton()
        Me.optFrancese = New System.Windows.Forms.RadioButton()
        Me.optSpagnolo = New System.Windows.Forms.RadioButton()
        Me.optRumeno = New System.Windows.Forms.RadioButton()
        Me.optRusso = New System.Windows.Forms.RadioButton()
        Me.optPortoghese = New System.Windows.Forms.RadioButton()
        Me.optItaliano = New System.Windows.Forms.RadioButton()
        Me.optTurco = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.White
        Me.btnOK.BorderColor = System.Drawing.Color.White
        Me.btnOK.BorderWidth = 2
        Me.btnOK.CornerRadius = 10
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.FillColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.btnOK.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.btnOK.Location = New System.Drawing.Point(247, 339)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.SelectionColor = System.Drawing.SystemColors.Control
        Me.btnOK.Size = New System.Drawing.Size(105, 38)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.btnOK})
        Me.ShapeContainer1.Size = New System.Drawing.Size(600, 412)
        Me.ShapeContainer1.TabIndex = 4
        Me.ShapeContainer1.TabStop = False
        '
        'lblOK
        '
        Me.lblOK.AutoSize = True
        Me.lblOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.lblOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblOK.Font = New System.Drawing.Font("Poppins Light", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOK.ForeColor = System.Drawing.Color.White
        Me.lblOK.Location = New System.Drawing.Point(250, 345)
        Me.lblOK.MinimumSize = New System.Drawing.Size(100, 0)
        Me.lblOK.Name = "lblOK"
        Me.lblOK.Size = New System.Drawing.Size(100, 28)
        Me.lblOK.TabIndex = 47
        Me.lblOK.Text = "OK"
        Me.lblOK.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'optInglese
        '
        Me.optInglese.Appearance = System.Windows.Forms.Appearance.Button
        Me.optInglese.AutoSize = True
        Me.optInglese.BackColor = System.Drawing.Color.Black
        Me.optInglese.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optInglese.FlatAppearance.BorderSize = 0
        Me.optInglese.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optInglese.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optInglese.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optInglese.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optInglese.Font = New System.Drawing.Font("Poppins", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optInglese.ForeColor = System.Drawing.Color.White
        Me.optInglese.Location = New System.Drawing.Point(111, 102)
        Me.optInglese.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.optInglese.MinimumSize = New System.Drawing.Size(110, 0)
        Me.optInglese.Name = "optInglese"
        Me.optInglese.Size = New System.Drawing.Size(110, 38)
        Me.optInglese.TabIndex = 2
        Me.optInglese.Text = "ENGLISH"
        Me.optInglese.UseVisualStyleBackColor = False
        '
        'optTedesco
        '
        Me.optTedesco.Appearance = System.Windows.Forms.Appearance.Button
        Me.optTedesco.AutoSize = True
        Me.optTedesco.BackColor = System.Drawing.Color.Black
        Me.optTedesco.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optTedesco.FlatAppearance.BorderSize = 0
        Me.optTedesco.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optTedesco.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optTedesco.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optTedesco.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optTedesco.Font = New System.Drawing.Font("Poppins", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTedesco.ForeColor = System.Drawing.Color.White
        Me.optTedesco.Location = New System.Drawing.Point(111, 46)
        Me.optTedesco.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.optTedesco.MinimumSize = New System.Drawing.Size(110, 0)
        Me.optTedesco.Name = "optTedesco"
        Me.optTedesco.Size = New System.Drawing.Size(110, 38)
        Me.optTedesco.TabIndex = 0
        Me.optTedesco.Text = "DEUTSCHE"
        Me.optTedesco.UseVisualStyleBackColor = False
        '
        'optFrancese
        '
        Me.optFrancese.Appearance = System.Windows.Forms.Appearance.Button
        Me.optFrancese.AutoSize = True
        Me.optFrancese.BackColor = System.Drawing.Color.Black
        Me.optFrancese.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optFrancese.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.optFrancese.FlatAppearance.BorderSize = 0
        Me.optFrancese.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optFrancese.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optFrancese.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optFrancese.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optFrancese.Font = New System.Drawing.Font("Poppins", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFrancese.ForeColor = System.Drawing.Color.White
        Me.optFrancese.Location = New System.Drawing.Point(111, 214)
        Me.optFrancese.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.optFrancese.MinimumSize = New System.Drawing.Size(110, 0)
        Me.optFrancese.Name = "optFrancese"
        Me.optFrancese.Size = New System.Drawing.Size(110, 38)
        Me.optFrancese.TabIndex = 49
        Me.optFrancese.Text = "FRANÇAIS"
        Me.optFrancese.UseVisualStyleBackColor = False
        '
        'optSpagnolo
        '
        Me.optSpagnolo.Appearance = System.Windows.Forms.Appearance.Button
        Me.optSpagnolo.AutoSize = True
        Me.optSpagnolo.BackColor = System.Drawing.Color.Black
        Me.optSpagnolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSpagnolo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.optSpagnolo.FlatAppearance.BorderSize = 0
        Me.optSpagnolo.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optSpagnolo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optSpagnolo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optSpagnolo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optSpagnolo.Font = New System.Drawing.Font("Poppins", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSpagnolo.ForeColor = System.Drawing.Color.White
        Me.optSpagnolo.Location = New System.Drawing.Point(111, 158)
        Me.optSpagnolo.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.optSpagnolo.MinimumSize = New System.Drawing.Size(110, 0)
        Me.optSpagnolo.Name = "optSpagnolo"
        Me.optSpagnolo.Size = New System.Drawing.Size(110, 38)
        Me.optSpagnolo.TabIndex = 48
        Me.optSpagnolo.Text = "ESPAÑOL"
        Me.optSpagnolo.UseVisualStyleBackColor = False
        '
        'optRumeno
        '
        Me.optRumeno.Appearance = System.Windows.Forms.Appearance.Button
        Me.optRumeno.AutoSize = True
        Me.optRumeno.BackColor = System.Drawing.Color.Black
        Me.optRumeno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optRumeno.FlatAppearance.BorderSize = 0
        Me.optRumeno.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optRumeno.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optRumeno.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optRumeno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optRumeno.Font = New System.Drawing.Font("Poppins", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRumeno.ForeColor = System.Drawing.Color.White
        Me.optRumeno.Location = New System.Drawing.Point(371, 156)
        Me.optRumeno.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.optRumeno.MinimumSize = New System.Drawing.Size(110, 0)
        Me.optRumeno.Name = "optRumeno"
        Me.optRumeno.Size = New System.Drawing.Size(110, 38)
        Me.optRumeno.TabIndex = 53
        Me.optRumeno.Text = "ROMÂNĂ"
        Me.optRumeno.UseVisualStyleBackColor = False
        '
        'optRusso
        '
        Me.optRusso.Appearance = System.Windows.Forms.Appearance.Button
        Me.optRusso.AutoSize = True
        Me.optRusso.BackColor = System.Drawing.Color.Black
        Me.optRusso.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optRusso.FlatAppearance.BorderSize = 0
        Me.optRusso.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optRusso.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optRusso.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optRusso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optRusso.Font = New System.Drawing.Font("Poppins", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRusso.ForeColor = System.Drawing.Color.White
        Me.optRusso.Location = New System.Drawing.Point(371, 102)
        Me.optRusso.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.optRusso.MinimumSize = New System.Drawing.Size(110, 0)
        Me.optRusso.Name = "optRusso"
        Me.optRusso.Size = New System.Drawing.Size(110, 36)
        Me.optRusso.TabIndex = 52
        Me.optRusso.Text = "РУССКИЙ"
        Me.optRusso.UseVisualStyleBackColor = False
        '
        'optPortoghese
        '
        Me.optPortoghese.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPortoghese.AutoSize = True
        Me.optPortoghese.BackColor = System.Drawing.Color.Black
        Me.optPortoghese.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optPortoghese.FlatAppearance.BorderSize = 0
        Me.optPortoghese.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optPortoghese.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optPortoghese.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optPortoghese.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optPortoghese.Font = New System.Drawing.Font("Poppins", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPortoghese.ForeColor = System.Drawing.Color.White
        Me.optPortoghese.Location = New System.Drawing.Point(371, 46)
        Me.optPortoghese.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.optPortoghese.MinimumSize = New System.Drawing.Size(110, 0)
        Me.optPortoghese.Name = "optPortoghese"
        Me.optPortoghese.Size = New System.Drawing.Size(114, 38)
        Me.optPortoghese.TabIndex = 51
        Me.optPortoghese.Text = "PORTUGUÊS"
        Me.optPortoghese.UseVisualStyleBackColor = False
        '
        'optItaliano
        '
        Me.optItaliano.Appearance = System.Windows.Forms.Appearance.Button
        Me.optItaliano.AutoSize = True
        Me.optItaliano.BackColor = System.Drawing.Color.Black
        Me.optItaliano.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optItaliano.FlatAppearance.BorderSize = 0
        Me.optItaliano.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optItaliano.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optItaliano.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optItaliano.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optItaliano.Font = New System.Drawing.Font("Poppins", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optItaliano.ForeColor = System.Drawing.Color.White
        Me.optItaliano.Location = New System.Drawing.Point(111, 270)
        Me.optItaliano.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.optItaliano.MinimumSize = New System.Drawing.Size(110, 0)
        Me.optItaliano.Name = "optItaliano"
        Me.optItaliano.Size = New System.Drawing.Size(110, 38)
        Me.optItaliano.TabIndex = 50
        Me.optItaliano.Text = "ITALIANO"
        Me.optItaliano.UseVisualStyleBackColor = False
        '
        'optTurco
        '
        Me.optTurco.Appearance = System.Windows.Forms.Appearance.Button
        Me.optTurco.AutoSize = True
        Me.optTurco.BackColor = System.Drawing.Color.Black
        Me.optTurco.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optTurco.FlatAppearance.BorderSize = 0
        Me.optTurco.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optTurco.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optTurco.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.optTurco.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optTurco.Font = New System.Drawing.Font("Poppins", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTurco.ForeColor = System.Drawing.Color.White
        Me.optTurco.Location = New System.Drawing.Point(371, 212)
        Me.optTurco.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.optTurco.MinimumSize = New System.Drawing.Size(110, 0)
        Me.optTurco.Name = "optTurco"
        Me.optTurco.Size = New System.Drawing.Size(110, 38)
        Me.optTurco.TabIndex = 54
        Me.optTurco.Text = "TÜRK"
        Me.optTurco.UseVisualStyleBackColor = False
        '
        'frmLingue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 28.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(600, 412)
        Me.Controls.Add(Me.optTurco)
        Me.Controls.Add(Me.optRumeno)
        Me.Controls.Add(Me.optRusso)
        Me.Controls.Add(Me.optPortoghese)
        Me.Controls.Add(Me.optItaliano)
        Me.Controls.Add(Me.optFrancese)
        Me.Controls.Add(Me.optSpagnolo)
        Me.Controls.Add(Me.lblOK)
        Me.Controls.Add(Me.optInglese)
        Me.Controls.Add(Me.optTedesco)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Font = New System.Drawing.Font("Poppins Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Name = "frmLingue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dual Updater"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents lblOK As System.Windows.Forms.Label
    Friend WithEvents optInglese As System.Windows.Forms.RadioButton
    Friend WithEvents optTedesco As System.Windows.Forms.RadioButton
    Friend WithEvents optFrancese As System.Windows.Forms.RadioButton
    Friend WithEvents optSpagnolo As System.Windows.Forms.RadioButton
    Friend WithEvents optRumeno As System.Windows.Forms.RadioButton
    Friend WithEvents optRusso As System.Windows.Forms.RadioButton
    Friend WithEvents optPortoghese As System.Windows.Forms.RadioButton
    Friend WithEvents optItaliano As System.Windows.Forms.RadioButton
    Friend WithEvents optTurco As System.Windows.Forms.RadioButton
End Class
