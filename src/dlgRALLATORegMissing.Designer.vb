<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgRALLATORegMissing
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
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblEXEPATH = New System.Windows.Forms.Label
        Me.txtEXEPATH = New System.Windows.Forms.TextBox
        Me.lblPATH = New System.Windows.Forms.Label
        Me.txtPATH = New System.Windows.Forms.TextBox
        Me.lblDOCPATH = New System.Windows.Forms.Label
        Me.txtDOCPATH = New System.Windows.Forms.TextBox
        Me.lblTUTORPATH = New System.Windows.Forms.Label
        Me.txtTUTORPATH = New System.Windows.Forms.TextBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(448, 26)
        Me.lblMessage.Text = "Registry paths are missing for the current Windows user. Enter them and press OK."
        '
        'lblEXEPATH
        '
        Me.lblEXEPATH.AutoSize = True
        Me.lblEXEPATH.Location = New System.Drawing.Point(12, 47)
        Me.lblEXEPATH.Name = "lblEXEPATH"
        Me.lblEXEPATH.Text = "Program path (EXEPATH):"
        '
        'txtEXEPATH
        '
        Me.txtEXEPATH.Location = New System.Drawing.Point(160, 44)
        Me.txtEXEPATH.Name = "txtEXEPATH"
        Me.txtEXEPATH.Size = New System.Drawing.Size(300, 20)
        Me.txtEXEPATH.TabIndex = 0
        '
        'lblPATH
        '
        Me.lblPATH.AutoSize = True
        Me.lblPATH.Location = New System.Drawing.Point(12, 75)
        Me.lblPATH.Name = "lblPATH"
        Me.lblPATH.Text = "Data path (PATH):"
        '
        'txtPATH
        '
        Me.txtPATH.Location = New System.Drawing.Point(160, 72)
        Me.txtPATH.Name = "txtPATH"
        Me.txtPATH.Size = New System.Drawing.Size(300, 20)
        Me.txtPATH.TabIndex = 1
        '
        'lblDOCPATH
        '
        Me.lblDOCPATH.AutoSize = True
        Me.lblDOCPATH.Location = New System.Drawing.Point(12, 103)
        Me.lblDOCPATH.Name = "lblDOCPATH"
        Me.lblDOCPATH.Text = "Document path (DOCPATH):"
        '
        'txtDOCPATH
        '
        Me.txtDOCPATH.Location = New System.Drawing.Point(160, 100)
        Me.txtDOCPATH.Name = "txtDOCPATH"
        Me.txtDOCPATH.Size = New System.Drawing.Size(300, 20)
        Me.txtDOCPATH.TabIndex = 2
        '
        'lblTUTORPATH
        '
        Me.lblTUTORPATH.AutoSize = True
        Me.lblTUTORPATH.Location = New System.Drawing.Point(12, 131)
        Me.lblTUTORPATH.Name = "lblTUTORPATH"
        Me.lblTUTORPATH.Text = "Tutor path (TUTORPATH):"
        '
        'txtTUTORPATH
        '
        Me.txtTUTORPATH.Location = New System.Drawing.Point(160, 128)
        Me.txtTUTORPATH.Name = "txtTUTORPATH"
        Me.txtTUTORPATH.Size = New System.Drawing.Size(300, 20)
        Me.txtTUTORPATH.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(304, 160)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(385, 160)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Cancel"
        '
        'dlgRALLATORegMissing
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(472, 195)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblEXEPATH)
        Me.Controls.Add(Me.txtEXEPATH)
        Me.Controls.Add(Me.lblPATH)
        Me.Controls.Add(Me.txtPATH)
        Me.Controls.Add(Me.lblDOCPATH)
        Me.Controls.Add(Me.txtDOCPATH)
        Me.Controls.Add(Me.lblTUTORPATH)
        Me.Controls.Add(Me.txtTUTORPATH)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgRALLATORegMissing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Missing Registry Paths"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblEXEPATH As System.Windows.Forms.Label
    Friend WithEvents txtEXEPATH As System.Windows.Forms.TextBox
    Friend WithEvents lblPATH As System.Windows.Forms.Label
    Friend WithEvents txtPATH As System.Windows.Forms.TextBox
    Friend WithEvents lblDOCPATH As System.Windows.Forms.Label
    Friend WithEvents txtDOCPATH As System.Windows.Forms.TextBox
    Friend WithEvents lblTUTORPATH As System.Windows.Forms.Label
    Friend WithEvents txtTUTORPATH As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
