<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RBVolume
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Cerchio = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.LineaPiena = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Linea = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.lblInfoVol = New System.Windows.Forms.Label()
        Me.lblVol = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Cerchio, Me.LineaPiena, Me.Linea})
        Me.ShapeContainer1.Size = New System.Drawing.Size(175, 45)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'Cerchio
        '
        Me.Cerchio.BackColor = System.Drawing.Color.Black
        Me.Cerchio.FillColor = System.Drawing.Color.Black
        Me.Cerchio.FillGradientColor = System.Drawing.Color.White
        Me.Cerchio.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Cerchio.Location = New System.Drawing.Point(10, 18)
        Me.Cerchio.Name = "Cerchio"
        Me.Cerchio.Size = New System.Drawing.Size(12, 12)
        '
        'LineaPiena
        '
        Me.LineaPiena.BorderColor = System.Drawing.Color.Black
        Me.LineaPiena.CornerRadius = 1
        Me.LineaPiena.FillColor = System.Drawing.Color.Black
        Me.LineaPiena.FillGradientColor = System.Drawing.Color.Transparent
        Me.LineaPiena.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.LineaPiena.Location = New System.Drawing.Point(10, 23)
        Me.LineaPiena.Name = "LineaPiena"
        Me.LineaPiena.Size = New System.Drawing.Size(100, 2)
        '
        'Linea
        '
        Me.Linea.BorderColor = System.Drawing.Color.Silver
        Me.Linea.CornerRadius = 1
        Me.Linea.FillColor = System.Drawing.Color.LightGray
        Me.Linea.FillGradientColor = System.Drawing.Color.Transparent
        Me.Linea.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Linea.Location = New System.Drawing.Point(10, 23)
        Me.Linea.Name = "Linea"
        Me.Linea.Size = New System.Drawing.Size(100, 2)
        '
        'lblInfoVol
        '
        Me.lblInfoVol.AutoSize = True
        Me.lblInfoVol.Font = New System.Drawing.Font("Poppins", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoVol.Location = New System.Drawing.Point(10, 0)
        Me.lblInfoVol.Name = "lblInfoVol"
        Me.lblInfoVol.Size = New System.Drawing.Size(26, 16)
        Me.lblInfoVol.TabIndex = 1
        Me.lblInfoVol.Text = "0dB"
        '
        'lblVol
        '
        Me.lblVol.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVol.AutoSize = True
        Me.lblVol.Font = New System.Drawing.Font("Poppins", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVol.Location = New System.Drawing.Point(115, 10)
        Me.lblVol.MinimumSize = New System.Drawing.Size(50, 10)
        Me.lblVol.Name = "lblVol"
        Me.lblVol.Size = New System.Drawing.Size(56, 25)
        Me.lblVol.TabIndex = 2
        Me.lblVol.Text = "+12 dB"
        Me.lblVol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RBVolume
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblVol)
        Me.Controls.Add(Me.lblInfoVol)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "RBVolume"
        Me.Size = New System.Drawing.Size(175, 45)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Linea As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents lblInfoVol As System.Windows.Forms.Label
    Friend WithEvents LineaPiena As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Cerchio As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents lblVol As System.Windows.Forms.Label

End Class
