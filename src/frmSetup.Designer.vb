<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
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
        Me.lblStartURL = New System.Windows.Forms.Label()
        Me.txtStartURL = New System.Windows.Forms.TextBox()
        Me.lblHomeButtonCaption = New System.Windows.Forms.Label()
        Me.txtHomeButtonCaption = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblStartURL
        '
        Me.lblStartURL.AutoSize = True
        Me.lblStartURL.Location = New System.Drawing.Point(12, 15)
        Me.lblStartURL.Name = "lblStartURL"
        Me.lblStartURL.Size = New System.Drawing.Size(54, 13)
        Me.lblStartURL.TabIndex = 0
        Me.lblStartURL.Text = "Start URL"
        '
        'txtStartURL
        '
        Me.txtStartURL.Location = New System.Drawing.Point(130, 12)
        Me.txtStartURL.Name = "txtStartURL"
        Me.txtStartURL.Size = New System.Drawing.Size(260, 20)
        Me.txtStartURL.TabIndex = 1
        '
        'lblHomeButtonCaption
        '
        Me.lblHomeButtonCaption.AutoSize = True
        Me.lblHomeButtonCaption.Location = New System.Drawing.Point(12, 41)
        Me.lblHomeButtonCaption.Name = "lblHomeButtonCaption"
        Me.lblHomeButtonCaption.Size = New System.Drawing.Size(107, 13)
        Me.lblHomeButtonCaption.TabIndex = 2
        Me.lblHomeButtonCaption.Text = "Home button caption"
        '
        'txtHomeButtonCaption
        '
        Me.txtHomeButtonCaption.Location = New System.Drawing.Point(130, 38)
        Me.txtHomeButtonCaption.Name = "txtHomeButtonCaption"
        Me.txtHomeButtonCaption.Size = New System.Drawing.Size(260, 20)
        Me.txtHomeButtonCaption.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(315, 70)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 105)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtHomeButtonCaption)
        Me.Controls.Add(Me.lblHomeButtonCaption)
        Me.Controls.Add(Me.txtStartURL)
        Me.Controls.Add(Me.lblStartURL)
        Me.Name = "frmSetup"
        Me.Text = "brivaTix Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStartURL As System.Windows.Forms.Label
    Friend WithEvents txtStartURL As System.Windows.Forms.TextBox
    Friend WithEvents lblHomeButtonCaption As System.Windows.Forms.Label
    Friend WithEvents txtHomeButtonCaption As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
