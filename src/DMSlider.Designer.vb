<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DMSlider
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
        Me.LineShapeMid = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShapeMin = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShapeMax = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lblValore = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Cerchio, Me.LineaPiena, Me.Linea, Me.LineShapeMid, Me.LineShapeMin, Me.LineShapeMax})
        Me.ShapeContainer1.Size = New System.Drawing.Size(220, 45)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'Cerchio
        '
        Me.Cerchio.BackColor = System.Drawing.Color.Black
        Me.Cerchio.FillColor = System.Drawing.Color.Black
        Me.Cerchio.FillGradientColor = System.Drawing.Color.White
        Me.Cerchio.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Cerchio.Location = New System.Drawing.Point(0, 15)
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
        Me.LineaPiena.Location = New System.Drawing.Point(5, 20)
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
        Me.Linea.Location = New System.Drawing.Point(5, 20)
        Me.Linea.Name = "Linea"
        Me.Linea.Size = New System.Drawing.Size(150, 2)
        '
        'LineShapeMid
        '
        Me.LineShapeMid.BorderColor = System.Drawing.Color.Silver
        Me.LineShapeMid.Name = "LineShapeMid"
        Me.LineShapeMid.Visible = False
        Me.LineShapeMid.X1 = 85
        Me.LineShapeMid.X2 = 85
        Me.LineShapeMid.Y1 = 0
        Me.LineShapeMid.Y2 = 50
        '
        'LineShapeMin
        '
        Me.LineShapeMin.BorderColor = System.Drawing.Color.Silver
        Me.LineShapeMin.Name = "LineShapeMin"
        Me.LineShapeMin.Visible = False
        Me.LineShapeMin.X1 = 5
        Me.LineShapeMin.X2 = 5
        Me.LineShapeMin.Y1 = 0
        Me.LineShapeMin.Y2 = 50
        '
        'LineShapeMax
        '
        Me.LineShapeMax.BorderColor = System.Drawing.Color.Silver
        Me.LineShapeMax.Name = "LineShapeMax"
        Me.LineShapeMax.Visible = False
        Me.LineShapeMax.X1 = 155
        Me.LineShapeMax.X2 = 155
        Me.LineShapeMax.Y1 = 0
        Me.LineShapeMax.Y2 = 50
        '
        'lblValore
        '
        Me.lblValore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblValore.BackColor = System.Drawing.Color.Transparent
        Me.lblValore.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValore.Location = New System.Drawing.Point(170, 11)
        Me.lblValore.MaximumSize = New System.Drawing.Size(50, 25)
        Me.lblValore.MinimumSize = New System.Drawing.Size(50, 25)
        Me.lblValore.Name = "lblValore"
        Me.lblValore.Size = New System.Drawing.Size(50, 25)
        Me.lblValore.TabIndex = 6
        Me.lblValore.Text = "1"
        Me.lblValore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblInfo.MaximumSize = New System.Drawing.Size(40, 10)
        Me.lblInfo.MinimumSize = New System.Drawing.Size(40, 10)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(40, 10)
        Me.lblInfo.TabIndex = 5
        Me.lblInfo.Text = "1"
        Me.lblInfo.Visible = False
        '
        'DMSlider
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblValore)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.MaximumSize = New System.Drawing.Size(220, 45)
        Me.Name = "DMSlider"
        Me.Size = New System.Drawing.Size(220, 45)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents lblValore As System.Windows.Forms.Label
    Friend WithEvents LineShapeMax As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShapeMid As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShapeMin As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Linea As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Cerchio As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents LineaPiena As Microsoft.VisualBasic.PowerPacks.RectangleShape

End Class
