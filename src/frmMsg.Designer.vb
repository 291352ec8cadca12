<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMsg))
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.lblSI = New System.Windows.Forms.Label()
        Me.lblNo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblOK = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.btnOK = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.btnNO = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.btnSI = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.lblmsg2 = New System.Windows.Forms.Label()
        Me.lblmsg3 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblmsg
        '
        Me.lblmsg.AutoSize = True
        Me.lblmsg.BackColor = System.Drawing.Color.Black
        Me.lblmsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsg.ForeColor = System.Drawing.Color.White
        Me.lblmsg.Location = New System.Drawing.Point(6, 41)
        Me.lblmsg.MinimumSize = New System.Drawing.Size(790, 0)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(790, 29)
        Me.lblmsg.TabIndex = 0
        Me.lblmsg.Text = "Sei sicuro di voler procedere con l'aggiornamento del FW?"
        Me.lblmsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSI
        '
        Me.lblSI.AutoSize = True
        Me.lblSI.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.lblSI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSI.Font = New System.Drawing.Font("Poppins Light", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSI.ForeColor = System.Drawing.Color.White
        Me.lblSI.Location = New System.Drawing.Point(10, 32)
        Me.lblSI.MinimumSize = New System.Drawing.Size(85, 38)
        Me.lblSI.Name = "lblSI"
        Me.lblSI.Size = New System.Drawing.Size(85, 38)
        Me.lblSI.TabIndex = 48
        Me.lblSI.Text = "SI"
        Me.lblSI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo
        '
        Me.lblNo.AutoSize = True
        Me.lblNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.lblNo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNo.Font = New System.Drawing.Font("Poppins Light", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo.ForeColor = System.Drawing.Color.White
        Me.lblNo.Location = New System.Drawing.Point(154, 31)
        Me.lblNo.MinimumSize = New System.Drawing.Size(85, 38)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(85, 38)
        Me.lblNo.TabIndex = 49
        Me.lblNo.Text = "NO"
        Me.lblNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblOK)
        Me.Panel1.Controls.Add(Me.lblNo)
        Me.Panel1.Controls.Add(Me.lblSI)
        Me.Panel1.Controls.Add(Me.ShapeContainer1)
        Me.Panel1.Location = New System.Drawing.Point(276, 129)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(248, 92)
        Me.Panel1.TabIndex = 50
        '
        'lblOK
        '
        Me.lblOK.AutoSize = True
        Me.lblOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.lblOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblOK.Font = New System.Drawing.Font("Poppins Light", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOK.ForeColor = System.Drawing.Color.White
        Me.lblOK.Location = New System.Drawing.Point(82, 31)
        Me.lblOK.MinimumSize = New System.Drawing.Size(85, 38)
        Me.lblOK.Name = "lblOK"
        Me.lblOK.Size = New System.Drawing.Size(85, 38)
        Me.lblOK.TabIndex = 54
        Me.lblOK.Text = "OK"
        Me.lblOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.btnOK, Me.btnNO, Me.btnSI})
        Me.ShapeContainer1.Size = New System.Drawing.Size(248, 92)
        Me.ShapeContainer1.TabIndex = 50
        Me.ShapeContainer1.TabStop = False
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
        Me.btnOK.Location = New System.Drawing.Point(78, 27)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.SelectionColor = System.Drawing.SystemColors.Control
        Me.btnOK.Size = New System.Drawing.Size(93, 46)
        '
        'btnNO
        '
        Me.btnNO.BackColor = System.Drawing.Color.White
        Me.btnNO.BorderColor = System.Drawing.Color.White
        Me.btnNO.BorderWidth = 2
        Me.btnNO.CornerRadius = 10
        Me.btnNO.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNO.FillColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.btnNO.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.btnNO.Location = New System.Drawing.Point(148, 27)
        Me.btnNO.Name = "btnNO"
        Me.btnNO.SelectionColor = System.Drawing.SystemColors.Control
        Me.btnNO.Size = New System.Drawing.Size(93, 45)
        '
        'btnSI
        '
        Me.btnSI.BackColor = System.Drawing.Color.White
        Me.btnSI.BorderColor = System.Drawing.Color.White
        Me.btnSI.BorderWidth = 2
        Me.btnSI.CornerRadius = 10
        Me.btnSI.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSI.FillColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.btnSI.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.btnSI.Location = New System.Drawing.Point(5, 27)
        Me.btnSI.Name = "btnSI"
        Me.btnSI.SelectionColor = System.Drawing.SystemColors.Control
        Me.btnSI.Size = New System.Drawing.Size(93, 46)
        '
        'lblmsg2
        '
        Me.lblmsg2.AutoSize = True
        Me.lblmsg2.BackColor = System.Drawing.Color.Black
        Me.lblmsg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsg2.ForeColor = System.Drawing.Color.White
        Me.lblmsg2.Location = New System.Drawing.Point(5, 83)
        Me.lblmsg2.MinimumSize = New System.Drawing.Size(790, 0)
        Me.lblmsg2.Name = "lblmsg2"
        Me.lblmsg2.Size = New System.Drawing.Size(790, 20)
        Me.lblmsg2.TabIndex = 51
        Me.lblmsg2.Text = "Attenzione! Al termine dell'aggiornamento si dovrà ripetere abbinamento Bluetooth " & _
            "allo Smartphone."
        Me.lblmsg2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblmsg3
        '
        Me.lblmsg3.AutoSize = True
        Me.lblmsg3.BackColor = System.Drawing.Color.Black
        Me.lblmsg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsg3.ForeColor = System.Drawing.Color.White
        Me.lblmsg3.Location = New System.Drawing.Point(5, 111)
        Me.lblmsg3.MinimumSize = New System.Drawing.Size(790, 0)
        Me.lblmsg3.Name = "lblmsg3"
        Me.lblmsg3.Size = New System.Drawing.Size(790, 20)
        Me.lblmsg3.TabIndex = 52
        Me.lblmsg3.Text = "Non sarà più possibile riportare il DualMike alla versione precedente."
        Me.lblmsg3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(800, 235)
        Me.Controls.Add(Me.lblmsg3)
        Me.Controls.Add(Me.lblmsg2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblmsg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMsg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dual Updater"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblmsg As System.Windows.Forms.Label
    Friend WithEvents lblSI As System.Windows.Forms.Label
    Friend WithEvents lblNo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents btnNO As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents btnSI As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents btnOK As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents lblOK As System.Windows.Forms.Label
    Friend WithEvents lblmsg2 As System.Windows.Forms.Label
    Friend WithEvents lblmsg3 As System.Windows.Forms.Label
End Class
