<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnAD = New System.Windows.Forms.Button
        Me.btnED = New System.Windows.Forms.Button
        Me.btnLD = New System.Windows.Forms.Button
        Me.btnDD = New System.Windows.Forms.Button
        Me.btnDM = New System.Windows.Forms.Button
        Me.btnLM = New System.Windows.Forms.Button
        Me.btnEM = New System.Windows.Forms.Button
        Me.btnAM = New System.Windows.Forms.Button
        Me.btnDH = New System.Windows.Forms.Button
        Me.btnMH = New System.Windows.Forms.Button
        Me.btnSW = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnDN = New System.Windows.Forms.Button
        Me.btnLN = New System.Windows.Forms.Button
        Me.btnEN = New System.Windows.Forms.Button
        Me.btnAN = New System.Windows.Forms.Button
        Me.btnDI = New System.Windows.Forms.Button
        Me.btnLI = New System.Windows.Forms.Button
        Me.btnEI = New System.Windows.Forms.Button
        Me.btnAI = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnIH = New System.Windows.Forms.Button
        Me.btnFM = New System.Windows.Forms.Button
        Me.lblFamily = New System.Windows.Forms.Label
        Me.btnhelp = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Button6 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Doctor Tracker 3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(35, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Doctors"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(140, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Medication"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Maroon
        Me.Label5.Location = New System.Drawing.Point(427, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 20)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "History"
        '
        'btnAD
        '
        Me.btnAD.ForeColor = System.Drawing.Color.Blue
        Me.btnAD.Location = New System.Drawing.Point(30, 109)
        Me.btnAD.Name = "btnAD"
        Me.btnAD.Size = New System.Drawing.Size(82, 23)
        Me.btnAD.TabIndex = 5
        Me.btnAD.Text = "Add Doctor"
        Me.btnAD.UseVisualStyleBackColor = True
        '
        'btnED
        '
        Me.btnED.ForeColor = System.Drawing.Color.Blue
        Me.btnED.Location = New System.Drawing.Point(30, 139)
        Me.btnED.Name = "btnED"
        Me.btnED.Size = New System.Drawing.Size(82, 23)
        Me.btnED.TabIndex = 6
        Me.btnED.Text = "Edit Doctor"
        Me.btnED.UseVisualStyleBackColor = True
        '
        'btnLD
        '
        Me.btnLD.ForeColor = System.Drawing.Color.Blue
        Me.btnLD.Location = New System.Drawing.Point(30, 197)
        Me.btnLD.Name = "btnLD"
        Me.btnLD.Size = New System.Drawing.Size(82, 23)
        Me.btnLD.TabIndex = 7
        Me.btnLD.Text = "List Doctors"
        Me.btnLD.UseVisualStyleBackColor = True
        '
        'btnDD
        '
        Me.btnDD.ForeColor = System.Drawing.Color.Blue
        Me.btnDD.Location = New System.Drawing.Point(30, 168)
        Me.btnDD.Name = "btnDD"
        Me.btnDD.Size = New System.Drawing.Size(82, 23)
        Me.btnDD.TabIndex = 8
        Me.btnDD.Text = "Delete Doctor"
        Me.btnDD.UseVisualStyleBackColor = True
        '
        'btnDM
        '
        Me.btnDM.ForeColor = System.Drawing.Color.Blue
        Me.btnDM.Location = New System.Drawing.Point(137, 168)
        Me.btnDM.Name = "btnDM"
        Me.btnDM.Size = New System.Drawing.Size(103, 23)
        Me.btnDM.TabIndex = 12
        Me.btnDM.Text = "Delete Medication"
        Me.btnDM.UseVisualStyleBackColor = True
        '
        'btnLM
        '
        Me.btnLM.ForeColor = System.Drawing.Color.Blue
        Me.btnLM.Location = New System.Drawing.Point(137, 197)
        Me.btnLM.Name = "btnLM"
        Me.btnLM.Size = New System.Drawing.Size(103, 23)
        Me.btnLM.TabIndex = 11
        Me.btnLM.Text = "List Medication"
        Me.btnLM.UseVisualStyleBackColor = True
        '
        'btnEM
        '
        Me.btnEM.ForeColor = System.Drawing.Color.Blue
        Me.btnEM.Location = New System.Drawing.Point(137, 139)
        Me.btnEM.Name = "btnEM"
        Me.btnEM.Size = New System.Drawing.Size(103, 23)
        Me.btnEM.TabIndex = 10
        Me.btnEM.Text = "Edit Medication"
        Me.btnEM.UseVisualStyleBackColor = True
        '
        'btnAM
        '
        Me.btnAM.ForeColor = System.Drawing.Color.Blue
        Me.btnAM.Location = New System.Drawing.Point(137, 109)
        Me.btnAM.Name = "btnAM"
        Me.btnAM.Size = New System.Drawing.Size(103, 23)
        Me.btnAM.TabIndex = 9
        Me.btnAM.Text = "Add Medication"
        Me.btnAM.UseVisualStyleBackColor = True
        '
        'btnDH
        '
        Me.btnDH.ForeColor = System.Drawing.Color.Blue
        Me.btnDH.Location = New System.Drawing.Point(404, 109)
        Me.btnDH.Name = "btnDH"
        Me.btnDH.Size = New System.Drawing.Size(110, 23)
        Me.btnDH.TabIndex = 17
        Me.btnDH.Text = "Doctor History"
        Me.btnDH.UseVisualStyleBackColor = True
        '
        'btnMH
        '
        Me.btnMH.ForeColor = System.Drawing.Color.Blue
        Me.btnMH.Location = New System.Drawing.Point(404, 139)
        Me.btnMH.Name = "btnMH"
        Me.btnMH.Size = New System.Drawing.Size(110, 23)
        Me.btnMH.TabIndex = 19
        Me.btnMH.Text = "Medication History"
        Me.btnMH.UseVisualStyleBackColor = True
        '
        'btnSW
        '
        Me.btnSW.ForeColor = System.Drawing.Color.Blue
        Me.btnSW.Location = New System.Drawing.Point(137, 442)
        Me.btnSW.Name = "btnSW"
        Me.btnSW.Size = New System.Drawing.Size(135, 23)
        Me.btnSW.TabIndex = 20
        Me.btnSW.Text = "$19.95 USD Shareware"
        Me.btnSW.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(43, 248)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 20)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Notes"
        '
        'btnDN
        '
        Me.btnDN.ForeColor = System.Drawing.Color.Blue
        Me.btnDN.Location = New System.Drawing.Point(30, 345)
        Me.btnDN.Name = "btnDN"
        Me.btnDN.Size = New System.Drawing.Size(82, 23)
        Me.btnDN.TabIndex = 26
        Me.btnDN.Text = "Delete Note"
        Me.btnDN.UseVisualStyleBackColor = True
        '
        'btnLN
        '
        Me.btnLN.ForeColor = System.Drawing.Color.Blue
        Me.btnLN.Location = New System.Drawing.Point(30, 374)
        Me.btnLN.Name = "btnLN"
        Me.btnLN.Size = New System.Drawing.Size(82, 23)
        Me.btnLN.TabIndex = 25
        Me.btnLN.Text = "List Notes"
        Me.btnLN.UseVisualStyleBackColor = True
        '
        'btnEN
        '
        Me.btnEN.ForeColor = System.Drawing.Color.Blue
        Me.btnEN.Location = New System.Drawing.Point(30, 316)
        Me.btnEN.Name = "btnEN"
        Me.btnEN.Size = New System.Drawing.Size(82, 23)
        Me.btnEN.TabIndex = 24
        Me.btnEN.Text = "Edit Note"
        Me.btnEN.UseVisualStyleBackColor = True
        '
        'btnAN
        '
        Me.btnAN.ForeColor = System.Drawing.Color.Blue
        Me.btnAN.Location = New System.Drawing.Point(30, 286)
        Me.btnAN.Name = "btnAN"
        Me.btnAN.Size = New System.Drawing.Size(82, 23)
        Me.btnAN.TabIndex = 23
        Me.btnAN.Text = "Add Note"
        Me.btnAN.UseVisualStyleBackColor = True
        '
        'btnDI
        '
        Me.btnDI.ForeColor = System.Drawing.Color.Blue
        Me.btnDI.Location = New System.Drawing.Point(271, 169)
        Me.btnDI.Name = "btnDI"
        Me.btnDI.Size = New System.Drawing.Size(103, 23)
        Me.btnDI.TabIndex = 31
        Me.btnDI.Text = "Delete Illness"
        Me.btnDI.UseVisualStyleBackColor = True
        '
        'btnLI
        '
        Me.btnLI.ForeColor = System.Drawing.Color.Blue
        Me.btnLI.Location = New System.Drawing.Point(271, 198)
        Me.btnLI.Name = "btnLI"
        Me.btnLI.Size = New System.Drawing.Size(103, 23)
        Me.btnLI.TabIndex = 30
        Me.btnLI.Text = "List Illness"
        Me.btnLI.UseVisualStyleBackColor = True
        '
        'btnEI
        '
        Me.btnEI.ForeColor = System.Drawing.Color.Blue
        Me.btnEI.Location = New System.Drawing.Point(271, 140)
        Me.btnEI.Name = "btnEI"
        Me.btnEI.Size = New System.Drawing.Size(103, 23)
        Me.btnEI.TabIndex = 29
        Me.btnEI.Text = "Edit Illness"
        Me.btnEI.UseVisualStyleBackColor = True
        '
        'btnAI
        '
        Me.btnAI.ForeColor = System.Drawing.Color.Blue
        Me.btnAI.Location = New System.Drawing.Point(271, 110)
        Me.btnAI.Name = "btnAI"
        Me.btnAI.Size = New System.Drawing.Size(103, 23)
        Me.btnAI.TabIndex = 28
        Me.btnAI.Text = "Add Illness"
        Me.btnAI.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(292, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 20)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Illness"
        '
        'btnIH
        '
        Me.btnIH.ForeColor = System.Drawing.Color.Blue
        Me.btnIH.Location = New System.Drawing.Point(404, 169)
        Me.btnIH.Name = "btnIH"
        Me.btnIH.Size = New System.Drawing.Size(110, 23)
        Me.btnIH.TabIndex = 32
        Me.btnIH.Text = "Illness History"
        Me.btnIH.UseVisualStyleBackColor = True
        '
        'btnFM
        '
        Me.btnFM.ForeColor = System.Drawing.Color.Blue
        Me.btnFM.Location = New System.Drawing.Point(269, 13)
        Me.btnFM.Name = "btnFM"
        Me.btnFM.Size = New System.Drawing.Size(116, 23)
        Me.btnFM.TabIndex = 35
        Me.btnFM.Text = "Family Member"
        Me.btnFM.UseVisualStyleBackColor = True
        '
        'lblFamily
        '
        Me.lblFamily.AutoSize = True
        Me.lblFamily.ForeColor = System.Drawing.Color.Blue
        Me.lblFamily.Location = New System.Drawing.Point(401, 18)
        Me.lblFamily.Name = "lblFamily"
        Me.lblFamily.Size = New System.Drawing.Size(78, 13)
        Me.lblFamily.TabIndex = 36
        Me.lblFamily.Text = "None Selected"
        '
        'btnhelp
        '
        Me.btnhelp.ForeColor = System.Drawing.Color.Blue
        Me.btnhelp.Location = New System.Drawing.Point(10, 471)
        Me.btnhelp.Name = "btnhelp"
        Me.btnhelp.Size = New System.Drawing.Size(116, 23)
        Me.btnhelp.TabIndex = 37
        Me.btnhelp.Text = "Help"
        Me.btnhelp.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.Blue
        Me.btnExit.Location = New System.Drawing.Point(352, 442)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(161, 62)
        Me.btnExit.TabIndex = 38
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Blue
        Me.Button1.Location = New System.Drawing.Point(137, 345)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(116, 23)
        Me.Button1.TabIndex = 50
        Me.Button1.Text = "Delete Surgery"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Blue
        Me.Button2.Location = New System.Drawing.Point(137, 374)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(116, 23)
        Me.Button2.TabIndex = 49
        Me.Button2.Text = "List Surgery"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.Color.Blue
        Me.Button3.Location = New System.Drawing.Point(137, 316)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(116, 23)
        Me.Button3.TabIndex = 48
        Me.Button3.Text = "Edit Surgery"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.ForeColor = System.Drawing.Color.Blue
        Me.Button4.Location = New System.Drawing.Point(137, 286)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(116, 23)
        Me.Button4.TabIndex = 47
        Me.Button4.Text = "Add Surgery"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(160, 249)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 20)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "Surgery"
        '
        'Button5
        '
        Me.Button5.ForeColor = System.Drawing.Color.Blue
        Me.Button5.Location = New System.Drawing.Point(404, 198)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(110, 23)
        Me.Button5.TabIndex = 51
        Me.Button5.Text = "Surgery History"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(301, 312)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(184, 24)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Help or Comments"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(302, 345)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(224, 25)
        Me.LinkLabel1.TabIndex = 54
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "PRIROTRA Technologies"
        '
        'Button6
        '
        Me.Button6.ForeColor = System.Drawing.Color.Blue
        Me.Button6.Location = New System.Drawing.Point(137, 471)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(135, 23)
        Me.Button6.TabIndex = 55
        Me.Button6.Text = "Registration Code"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 516)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnhelp)
        Me.Controls.Add(Me.lblFamily)
        Me.Controls.Add(Me.btnFM)
        Me.Controls.Add(Me.btnIH)
        Me.Controls.Add(Me.btnDI)
        Me.Controls.Add(Me.btnLI)
        Me.Controls.Add(Me.btnEI)
        Me.Controls.Add(Me.btnAI)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnDN)
        Me.Controls.Add(Me.btnLN)
        Me.Controls.Add(Me.btnEN)
        Me.Controls.Add(Me.btnAN)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnSW)
        Me.Controls.Add(Me.btnMH)
        Me.Controls.Add(Me.btnDH)
        Me.Controls.Add(Me.btnDM)
        Me.Controls.Add(Me.btnLM)
        Me.Controls.Add(Me.btnEM)
        Me.Controls.Add(Me.btnAM)
        Me.Controls.Add(Me.btnDD)
        Me.Controls.Add(Me.btnLD)
        Me.Controls.Add(Me.btnED)
        Me.Controls.Add(Me.btnAD)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Doctor Tracker - Main Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAD As System.Windows.Forms.Button
    Friend WithEvents btnED As System.Windows.Forms.Button
    Friend WithEvents btnLD As System.Windows.Forms.Button
    Friend WithEvents btnDD As System.Windows.Forms.Button
    Friend WithEvents btnDM As System.Windows.Forms.Button
    Friend WithEvents btnLM As System.Windows.Forms.Button
    Friend WithEvents btnEM As System.Windows.Forms.Button
    Friend WithEvents btnAM As System.Windows.Forms.Button
    Friend WithEvents btnDH As System.Windows.Forms.Button
    Friend WithEvents btnMH As System.Windows.Forms.Button
    Friend WithEvents btnSW As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnDN As System.Windows.Forms.Button
    Friend WithEvents btnLN As System.Windows.Forms.Button
    Friend WithEvents btnEN As System.Windows.Forms.Button
    Friend WithEvents btnAN As System.Windows.Forms.Button
    Friend WithEvents btnDI As System.Windows.Forms.Button
    Friend WithEvents btnLI As System.Windows.Forms.Button
    Friend WithEvents btnEI As System.Windows.Forms.Button
    Friend WithEvents btnAI As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnIH As System.Windows.Forms.Button
    Friend WithEvents btnFM As System.Windows.Forms.Button
    Friend WithEvents lblFamily As System.Windows.Forms.Label
    Friend WithEvents btnhelp As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button6 As System.Windows.Forms.Button

End Class
