<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUpdate))
        Me.RTBUpdate = New System.Windows.Forms.RichTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RTBDetectUpdate = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'RTBUpdate
        '
        Me.RTBUpdate.Location = New System.Drawing.Point(12, 12)
        Me.RTBUpdate.Name = "RTBUpdate"
        Me.RTBUpdate.Size = New System.Drawing.Size(260, 206)
        Me.RTBUpdate.TabIndex = 0
        Me.RTBUpdate.Text = ""
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 225)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(260, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Get Update!"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RTBDetectUpdate
        '
        Me.RTBDetectUpdate.Location = New System.Drawing.Point(259, 239)
        Me.RTBDetectUpdate.Name = "RTBDetectUpdate"
        Me.RTBDetectUpdate.Size = New System.Drawing.Size(27, 24)
        Me.RTBDetectUpdate.TabIndex = 2
        Me.RTBDetectUpdate.Text = ""
        Me.RTBDetectUpdate.Visible = False
        '
        'FrmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RTBUpdate)
        Me.Controls.Add(Me.RTBDetectUpdate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Update Available!"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RTBUpdate As System.Windows.Forms.RichTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RTBDetectUpdate As System.Windows.Forms.RichTextBox
End Class
