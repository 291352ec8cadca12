<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_DualMike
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
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.lblLingua = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblExit = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblDevice
        '
        Me.lblDevice.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.lblDevice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDevice.Font = New System.Drawing.Font("Poppins Light", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevice.ForeColor = System.Drawing.Color.White
        Me.lblDevice.Location = New System.Drawing.Point(200, 60)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(200, 40)
        Me.lblDevice.TabIndex = 0
        Me.lblDevice.Text = "DEVICE"
        Me.lblDevice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLingua
        '
        Me.lblLingua.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.lblLingua.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLingua.Font = New System.Drawing.Font("Poppins Light", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLingua.ForeColor = System.Drawing.Color.White
        Me.lblLingua.Location = New System.Drawing.Point(200, 120)
        Me.lblLingua.Name = "lblLingua"
        Me.lblLingua.Size = New System.Drawing.Size(200, 40)
        Me.lblLingua.TabIndex = 1
        Me.lblLingua.Text = "LANGUAGE"
        Me.lblLingua.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblInfo.Font = New System.Drawing.Font("Poppins Light", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.White
        Me.lblInfo.Location = New System.Drawing.Point(200, 180)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(200, 40)
        Me.lblInfo.TabIndex = 2
        Me.lblInfo.Text = "INFO"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExit.Font = New System.Drawing.Font("Poppins Light", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.ForeColor = System.Drawing.Color.White
        Me.lblExit.Location = New System.Drawing.Point(200, 240)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(200, 40)
        Me.lblExit.TabIndex = 3
        Me.lblExit.Text = "EXIT"
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_DualMike
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 28.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(600, 340)
        Me.Controls.Add(Me.lblDevice)
        Me.Controls.Add(Me.lblLingua)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblExit)
        Me.Font = New System.Drawing.Font("Poppins Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "frm_DualMike"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dual Updater"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents lblLingua As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
End Class
