Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblOriginal As System.Windows.Forms.Label
    Friend WithEvents txtOriginal As System.Windows.Forms.TextBox
    Friend WithEvents lblEncrypted As System.Windows.Forms.Label
    Friend WithEvents txtEncrypted As System.Windows.Forms.TextBox
    Friend WithEvents btnEncrypt As System.Windows.Forms.Button
    Friend WithEvents btnDecrypt As System.Windows.Forms.Button
    Friend WithEvents btnClearO As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnClearE As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblOriginal = New System.Windows.Forms.Label
        Me.txtOriginal = New System.Windows.Forms.TextBox
        Me.btnEncrypt = New System.Windows.Forms.Button
        Me.btnDecrypt = New System.Windows.Forms.Button
        Me.btnClearO = New System.Windows.Forms.Button
        Me.btnEnd = New System.Windows.Forms.Button
        Me.lblEncrypted = New System.Windows.Forms.Label
        Me.txtEncrypted = New System.Windows.Forms.TextBox
        Me.btnClearE = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblOriginal
        '
        Me.lblOriginal.BackColor = System.Drawing.SystemColors.ControlText
        Me.lblOriginal.ForeColor = System.Drawing.SystemColors.Info
        Me.lblOriginal.Location = New System.Drawing.Point(104, 24)
        Me.lblOriginal.Name = "lblOriginal"
        Me.lblOriginal.Size = New System.Drawing.Size(312, 24)
        Me.lblOriginal.TabIndex = 0
        Me.lblOriginal.Text = "Enter The Original Text Below"
        '
        'txtOriginal
        '
        Me.txtOriginal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOriginal.Location = New System.Drawing.Point(16, 64)
        Me.txtOriginal.Multiline = True
        Me.txtOriginal.Name = "txtOriginal"
        Me.txtOriginal.Size = New System.Drawing.Size(560, 208)
        Me.txtOriginal.TabIndex = 1
        Me.txtOriginal.Text = ""
        '
        'btnEncrypt
        '
        Me.btnEncrypt.Location = New System.Drawing.Point(8, 288)
        Me.btnEncrypt.Name = "btnEncrypt"
        Me.btnEncrypt.Size = New System.Drawing.Size(120, 32)
        Me.btnEncrypt.TabIndex = 2
        Me.btnEncrypt.Text = "E&ncrypt"
        '
        'btnDecrypt
        '
        Me.btnDecrypt.Location = New System.Drawing.Point(136, 288)
        Me.btnDecrypt.Name = "btnDecrypt"
        Me.btnDecrypt.Size = New System.Drawing.Size(128, 32)
        Me.btnDecrypt.TabIndex = 3
        Me.btnDecrypt.Text = "&Decrypt"
        '
        'btnClearO
        '
        Me.btnClearO.Location = New System.Drawing.Point(272, 288)
        Me.btnClearO.Name = "btnClearO"
        Me.btnClearO.Size = New System.Drawing.Size(112, 32)
        Me.btnClearO.TabIndex = 4
        Me.btnClearO.Text = "&ClearO"
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(512, 288)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(72, 32)
        Me.btnEnd.TabIndex = 5
        Me.btnEnd.Text = "&End"
        '
        'lblEncrypted
        '
        Me.lblEncrypted.BackColor = System.Drawing.SystemColors.ControlText
        Me.lblEncrypted.ForeColor = System.Drawing.SystemColors.Info
        Me.lblEncrypted.Location = New System.Drawing.Point(120, 336)
        Me.lblEncrypted.Name = "lblEncrypted"
        Me.lblEncrypted.Size = New System.Drawing.Size(312, 24)
        Me.lblEncrypted.TabIndex = 6
        Me.lblEncrypted.Text = "Enter the encrypted text below"
        '
        'txtEncrypted
        '
        Me.txtEncrypted.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEncrypted.Location = New System.Drawing.Point(16, 368)
        Me.txtEncrypted.Multiline = True
        Me.txtEncrypted.Name = "txtEncrypted"
        Me.txtEncrypted.Size = New System.Drawing.Size(560, 208)
        Me.txtEncrypted.TabIndex = 7
        Me.txtEncrypted.Text = ""
        '
        'btnClearE
        '
        Me.btnClearE.Location = New System.Drawing.Point(392, 288)
        Me.btnClearE.Name = "btnClearE"
        Me.btnClearE.Size = New System.Drawing.Size(104, 32)
        Me.btnClearE.TabIndex = 8
        Me.btnClearE.Text = "C&learE"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(11, 24)
        Me.ClientSize = New System.Drawing.Size(584, 614)
        Me.Controls.Add(Me.btnClearE)
        Me.Controls.Add(Me.txtEncrypted)
        Me.Controls.Add(Me.lblEncrypted)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnClearO)
        Me.Controls.Add(Me.btnDecrypt)
        Me.Controls.Add(Me.btnEncrypt)
        Me.Controls.Add(Me.txtOriginal)
        Me.Controls.Add(Me.lblOriginal)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Encryption Demonstration Substitution and Transposition By: Jane Doe"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
