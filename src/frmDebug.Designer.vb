<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDebug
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.lblVerHW = New System.Windows.Forms.Label()
        Me.lblVerFW = New System.Windows.Forms.Label()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.grpLog = New System.Windows.Forms.GroupBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.txtLog = New DualUpdater.RichTextBoxExtension()
        Me.grpLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(175, 498)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(120, 36)
        Me.Button15.TabIndex = 33
        Me.Button15.Text = "Read FTRIM"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(358, 420)
        Me.Button12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(114, 53)
        Me.Button12.TabIndex = 32
        Me.Button12.Text = "Set Key NOT USE"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(229, 420)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(97, 55)
        Me.Button3.TabIndex = 31
        Me.Button3.Text = "close"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(131, 420)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 53)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "Connect"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.Location = New System.Drawing.Point(411, 9)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(51, 13)
        Me.lblModel.TabIndex = 37
        Me.lblModel.Text = "Model: ..."
        '
        'lblVerHW
        '
        Me.lblVerHW.AutoSize = True
        Me.lblVerHW.Location = New System.Drawing.Point(266, 9)
        Me.lblVerHW.Name = "lblVerHW"
        Me.lblVerHW.Size = New System.Drawing.Size(60, 13)
        Me.lblVerHW.TabIndex = 36
        Me.lblVerHW.Text = "Ver HW: ..."
        '
        'lblVerFW
        '
        Me.lblVerFW.AutoSize = True
        Me.lblVerFW.Location = New System.Drawing.Point(100, 9)
        Me.lblVerFW.Name = "lblVerFW"
        Me.lblVerFW.Size = New System.Drawing.Size(58, 13)
        Me.lblVerFW.TabIndex = 35
        Me.lblVerFW.Text = "Ver FW: ..."
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(632, 332)
        Me.Button13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(138, 39)
        Me.Button13.TabIndex = 48
        Me.Button13.Text = "DownLoad FW DFU"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(634, 378)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Label1"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(633, 277)
        Me.Button11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(137, 47)
        Me.Button11.TabIndex = 46
        Me.Button11.Text = "DFU prove nOK"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(633, 212)
        Me.Button10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(137, 54)
        Me.Button10.TabIndex = 45
        Me.Button10.Text = "Merge PSR"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(634, 159)
        Me.Button9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(137, 45)
        Me.Button9.TabIndex = 44
        Me.Button9.Text = "Read set key"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(637, 105)
        Me.Button8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(135, 46)
        Me.Button8.TabIndex = 43
        Me.Button8.Text = "Reset"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(634, 38)
        Me.Button7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(136, 59)
        Me.Button7.TabIndex = 42
        Me.Button7.Text = "cambio colore Ring"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(637, 516)
        Me.Button6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(131, 32)
        Me.Button6.TabIndex = 41
        Me.Button6.Text = "Read key 2"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(632, 476)
        Me.Button5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(131, 32)
        Me.Button5.TabIndex = 40
        Me.Button5.Text = "Read key 9"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(634, 444)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(131, 32)
        Me.Button4.TabIndex = 39
        Me.Button4.Text = "Write BT address"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(632, 402)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(131, 38)
        Me.Button2.TabIndex = 38
        Me.Button2.Text = "Read BT address"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'grpLog
        '
        Me.grpLog.Controls.Add(Me.txtLog)
        Me.grpLog.Location = New System.Drawing.Point(103, 26)
        Me.grpLog.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpLog.Name = "grpLog"
        Me.grpLog.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpLog.Size = New System.Drawing.Size(466, 370)
        Me.grpLog.TabIndex = 49
        Me.grpLog.TabStop = False
        Me.grpLog.Text = "Log"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(373, 517)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(131, 44)
        Me.Button14.TabIndex = 50
        Me.Button14.Text = "Factory Restore "
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(798, 444)
        Me.Button16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(131, 32)
        Me.Button16.TabIndex = 51
        Me.Button16.Text = "Write BT address"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(844, 40)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(110, 65)
        Me.Button17.TabIndex = 52
        Me.Button17.Text = "Update SW"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(851, 123)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(102, 80)
        Me.Button18.TabIndex = 53
        Me.Button18.Text = "Write Sec Key 1"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(852, 225)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(102, 80)
        Me.Button19.TabIndex = 54
        Me.Button19.Text = "Write Sec Key 2"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        Me.txtLog.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLog.Location = New System.Drawing.Point(25, 21)
        Me.txtLog.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.txtLog.Size = New System.Drawing.Size(417, 328)
        Me.txtLog.TabIndex = 35
        Me.txtLog.TabStop = False
        Me.txtLog.Text = ""
        '
        'frmDebug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1001, 601)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.grpLog)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.lblModel)
        Me.Controls.Add(Me.lblVerHW)
        Me.Controls.Add(Me.lblVerFW)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.KeyPreview = True
        Me.Name = "frmDebug"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDebug"
        Me.grpLog.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button15 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents lblModel As Label
    Friend WithEvents lblVerHW As Label
    Friend WithEvents lblVerFW As Label
    Friend WithEvents Button13 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Button11 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents grpLog As GroupBox
    Friend WithEvents txtLog As RichTextBoxExtension
    Friend WithEvents Button14 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents Button19 As Button
End Class
