<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CBGain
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Linea = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineaPiena = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Cerchio = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblValore = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Linea
        '
        Me.Linea.BorderColor = System.Drawing.Color.Silver
        Me.Linea.CornerRadius = 1
        Me.Linea.FillColor = System.Drawing.Color.LightGray
        Me.Linea.FillGradientColor = System.Drawing.Color.Transparent
        Me.Linea.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Linea.Location = New System.Drawing.Point(10, 20)
        Me.Linea.Name = "Linea"
        Me.Linea.Size = New System.Drawing.Size(100, 2)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Cerchio, Me.LineaPiena, Me.Linea})
        Me.ShapeContainer1.Size = New System.Drawing.Size(144, 35)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'LineaPiena
        '
        Me.LineaPiena.BorderColor = System.Drawing.Color.Black
        Me.LineaPiena.CornerRadius = 1
        Me.LineaPiena.FillColor = System.Drawing.Color.Black
        Me.LineaPiena.FillGradientColor = System.Drawing.Color.Transparent
        Me.LineaPiena.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.LineaPiena.Location = New System.Drawing.Point(10, 20)
        Me.LineaPiena.Name = "LineaPiena"
        Me.LineaPiena.Size = New System.Drawing.Size(100, 2)
        '
        'Cerchio
        '
        Me.Cerchio.BackColor = System.Drawing.Color.Black
        Me.Cerchio.FillColor = System.Drawing.Color.Black
        Me.Cerchio.FillGradientColor = System.Drawing.Color.White
        Me.Cerchio.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Cerchio.Location = New System.Drawing.Point(10, 15)
        Me.Cerchio.Name = "Cerchio"
        Me.Cerchio.Size = New System.Drawing.Size(12, 12)
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Poppins", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(10, 0)
        Me.lblInfo.MaximumSize = New System.Drawing.Size(20, 10)
        Me.lblInfo.MinimumSize = New System.Drawing.Size(20, 10)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(20, 10)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "1"
        '
        'lblValore
        '
        Me.lblValore.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValore.AutoSize = True
        Me.lblValore.Font = New System.Drawing.Font("Poppins", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValore.Location = New System.Drawing.Point(116, 9)
        Me.lblValore.MaximumSize = New System.Drawing.Size(20, 20)
        Me.lblValore.MinimumSize = New System.Drawing.Size(20, 20)
        Me.lblValore.Name = "lblValore"
        Me.lblValore.Size = New System.Drawing.Size(20, 20)
        Me.lblValore.TabIndex = 5
        Me.lblValore.Text = "1"
        Me.lblValore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBGain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblValore)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "CBGain"
        Me.Size = New System.Drawing.Size(144, 35)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Linea As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineaPiena As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Cerchio As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblValore As System.Windows.Forms.Label

End Class
