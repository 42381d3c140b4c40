<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Annonce_Frm
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextAnnonce_Lbl = New System.Windows.Forms.Label
        Me.Start_Btn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TextAnnonce_Lbl
        '
        Me.TextAnnonce_Lbl.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAnnonce_Lbl.Location = New System.Drawing.Point(12, 9)
        Me.TextAnnonce_Lbl.MinimumSize = New System.Drawing.Size(291, 0)
        Me.TextAnnonce_Lbl.Name = "TextAnnonce_Lbl"
        Me.TextAnnonce_Lbl.Size = New System.Drawing.Size(527, 36)
        Me.TextAnnonce_Lbl.TabIndex = 0
        Me.TextAnnonce_Lbl.Text = "none"
        Me.TextAnnonce_Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Start_Btn
        '
        Me.Start_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Start_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Start_Btn.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Start_Btn.ForeColor = System.Drawing.Color.White
        Me.Start_Btn.Location = New System.Drawing.Point(12, 59)
        Me.Start_Btn.Name = "Start_Btn"
        Me.Start_Btn.Size = New System.Drawing.Size(527, 45)
        Me.Start_Btn.TabIndex = 1
        Me.Start_Btn.Text = "none"
        Me.Start_Btn.UseVisualStyleBackColor = True
        '
        'Annonce_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(551, 117)
        Me.Controls.Add(Me.Start_Btn)
        Me.Controls.Add(Me.TextAnnonce_Lbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Annonce_Frm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pause"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextAnnonce_Lbl As System.Windows.Forms.Label
    Friend WithEvents Start_Btn As System.Windows.Forms.Button
End Class
