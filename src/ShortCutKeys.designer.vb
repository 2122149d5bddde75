<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShortCutKeys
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
    Private Sub InitializeComponent()
        Me.lblKeys = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblKeys
        '
        Me.lblKeys.Location = New System.Drawing.Point(12, 12)
        Me.lblKeys.Name = "lblKeys"
        Me.lblKeys.Size = New System.Drawing.Size(400, 110)
        Me.lblKeys.TabIndex = 0
        Me.lblKeys.Text = "Space bar: pauses the playing track, or resumes the paused one" & vbCrLf & _
            "Alt+F: File menu (then X: Exit, or a recent playlist)" & vbCrLf & _
            "Alt+C: CD menu" & vbCrLf & _
            "Alt+P: Playlist menu (then L: Load, S: Save)" & vbCrLf & _
            "Alt+H: Help menu (then A: About)"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(337, 130)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ShortCutKeys
        '
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(424, 167)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblKeys)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "ShortCutKeys"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Shortcut Keys"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblKeys As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
