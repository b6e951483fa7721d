<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPromptForLicenceInfo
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblInstr = New System.Windows.Forms.Label()
        Me.lblYourName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblYourNameDesc = New System.Windows.Forms.Label()
        Me.lblPCName = New System.Windows.Forms.Label()
        Me.txtPCName = New System.Windows.Forms.TextBox()
        Me.lblPCNameDesc = New System.Windows.Forms.Label()
        Me.lblCRN = New System.Windows.Forms.Label()
        Me.txtCRN = New System.Windows.Forms.TextBox()
        Me.lblCRNDesc = New System.Windows.Forms.Label()
        Me.lblRequired = New System.Windows.Forms.Label()
        Me.btnGetLic = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblInstr
        '
        Me.lblInstr.Location = New System.Drawing.Point(12, 9)
        Me.lblInstr.Name = "lblInstr"
        Me.lblInstr.Size = New System.Drawing.Size(360, 30)
        '
        'lblYourName
        '
        Me.lblYourName.AutoSize = True
        Me.lblYourName.Location = New System.Drawing.Point(12, 48)
        Me.lblYourName.Name = "lblYourName"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(100, 45)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(272, 20)
        Me.txtName.TabIndex = 0
        '
        'lblYourNameDesc
        '
        Me.lblYourNameDesc.AutoSize = True
        Me.lblYourNameDesc.ForeColor = System.Drawing.Color.DimGray
        Me.lblYourNameDesc.Location = New System.Drawing.Point(100, 68)
        Me.lblYourNameDesc.Name = "lblYourNameDesc"
        '
        'lblPCName
        '
        Me.lblPCName.AutoSize = True
        Me.lblPCName.Location = New System.Drawing.Point(12, 98)
        Me.lblPCName.Name = "lblPCName"
        '
        'txtPCName
        '
        Me.txtPCName.Location = New System.Drawing.Point(100, 95)
        Me.txtPCName.Name = "txtPCName"
        Me.txtPCName.Size = New System.Drawing.Size(272, 20)
        Me.txtPCName.TabIndex = 1
        '
        'lblPCNameDesc
        '
        Me.lblPCNameDesc.AutoSize = True
        Me.lblPCNameDesc.ForeColor = System.Drawing.Color.DimGray
        Me.lblPCNameDesc.Location = New System.Drawing.Point(100, 118)
        Me.lblPCNameDesc.Name = "lblPCNameDesc"
        '
        'lblCRN
        '
        Me.lblCRN.AutoSize = True
        Me.lblCRN.Location = New System.Drawing.Point(12, 148)
        Me.lblCRN.Name = "lblCRN"
        '
        'txtCRN
        '
        Me.txtCRN.Location = New System.Drawing.Point(100, 145)
        Me.txtCRN.Name = "txtCRN"
        Me.txtCRN.Size = New System.Drawing.Size(272, 20)
        Me.txtCRN.TabIndex = 2
        '
        'lblCRNDesc
        '
        Me.lblCRNDesc.AutoSize = True
        Me.lblCRNDesc.ForeColor = System.Drawing.Color.DimGray
        Me.lblCRNDesc.Location = New System.Drawing.Point(100, 168)
        Me.lblCRNDesc.Name = "lblCRNDesc"
        '
        'lblRequired
        '
        Me.lblRequired.AutoSize = True
        Me.lblRequired.ForeColor = System.Drawing.Color.DarkRed
        Me.lblRequired.Location = New System.Drawing.Point(12, 201)
        Me.lblRequired.Name = "lblRequired"
        '
        'btnGetLic
        '
        Me.btnGetLic.Location = New System.Drawing.Point(216, 195)
        Me.btnGetLic.Name = "btnGetLic"
        Me.btnGetLic.Size = New System.Drawing.Size(75, 28)
        Me.btnGetLic.TabIndex = 3
        Me.btnGetLic.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(297, 195)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnCancel.TabIndex = 4
        '
        'frmPromptForLicenceInfo
        '
        Me.AcceptButton = Me.btnGetLic
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 235)
        Me.Controls.Add(Me.lblInstr)
        Me.Controls.Add(Me.lblYourName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblYourNameDesc)
        Me.Controls.Add(Me.lblPCName)
        Me.Controls.Add(Me.txtPCName)
        Me.Controls.Add(Me.lblPCNameDesc)
        Me.Controls.Add(Me.lblCRN)
        Me.Controls.Add(Me.txtCRN)
        Me.Controls.Add(Me.lblCRNDesc)
        Me.Controls.Add(Me.lblRequired)
        Me.Controls.Add(Me.btnGetLic)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPromptForLicenceInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInstr As System.Windows.Forms.Label
    Friend WithEvents lblYourName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblYourNameDesc As System.Windows.Forms.Label
    Friend WithEvents lblPCName As System.Windows.Forms.Label
    Friend WithEvents txtPCName As System.Windows.Forms.TextBox
    Friend WithEvents lblPCNameDesc As System.Windows.Forms.Label
    Friend WithEvents lblCRN As System.Windows.Forms.Label
    Friend WithEvents txtCRN As System.Windows.Forms.TextBox
    Friend WithEvents lblCRNDesc As System.Windows.Forms.Label
    Friend WithEvents lblRequired As System.Windows.Forms.Label
    Friend WithEvents btnGetLic As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
