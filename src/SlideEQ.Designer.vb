<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SlideEQ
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
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Cerchio, Me.LineaPiena, Me.Linea, Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(183, 43)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'Cerchio
        '
        Me.Cerchio.BackColor = System.Drawing.Color.Black
        Me.Cerchio.FillColor = System.Drawing.Color.Black
        Me.Cerchio.FillGradientColor = System.Drawing.Color.White
        Me.Cerchio.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Cerchio.Location = New System.Drawing.Point(10, 20)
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
        Me.LineaPiena.Location = New System.Drawing.Point(10, 25)
        Me.LineaPiena.Name = "LineaPiena"
        Me.LineaPiena.Size = New System.Drawing.Size(150, 2)
        '
        'Linea
        '
        Me.Linea.BorderColor = System.Drawing.Color.Silver
        Me.Linea.CornerRadius = 1
        Me.Linea.FillColor = System.Drawing.Color.LightGray
        Me.Linea.FillGradientColor = System.Drawing.Color.Transparent
        Me.Linea.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Linea.Location = New System.Drawing.Point(10, 25)
        Me.Linea.Name = "Linea"
        Me.Linea.Size = New System.Drawing.Size(150, 2)
        '
        'LineShape3
        '
        Me.LineShape3.BorderColor = System.Drawing.Color.Silver
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 85
        Me.LineShape3.X2 = 85
        Me.LineShape3.Y1 = 0
        Me.LineShape3.Y2 = 50
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.Color.Silver
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 10
        Me.LineShape2.X2 = 10
        Me.LineShape2.Y1 = 0
        Me.LineShape2.Y2 = 50
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.Silver
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 160
        Me.LineShape1.X2 = 160
        Me.LineShape1.Y1 = 0
        Me.LineShape1.Y2 = 50
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Poppins", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(10, 0)
        Me.lblInfo.MaximumSize = New System.Drawing.Size(40, 10)
        Me.lblInfo.MinimumSize = New System.Drawing.Size(40, 10)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(40, 10)
        Me.lblInfo.TabIndex = 5
        Me.lblInfo.Text = "1"
        '
        'SlideEQ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "SlideEQ"
        Me.Size = New System.Drawing.Size(183, 43)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Linea As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Cerchio As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents LineaPiena As Microsoft.VisualBasic.PowerPacks.RectangleShape
End Class
