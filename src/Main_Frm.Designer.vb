<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Main_Frm
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Frm))
        Me.Select_NbrHeure = New System.Windows.Forms.ComboBox()
        Me.Select_NbrMinutes = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatICO = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuICO = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Ouvrir_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Demarrer_Btn = New System.Windows.Forms.Button()
        Me.TimO_Heure = New System.Windows.Forms.Timer(Me.components)
        Me.ctrlActivity = New System.Windows.Forms.TextBox()
        Me.Menu_Tls = New System.Windows.Forms.ToolStrip()
        Me.Main_Mnu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Update_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Quit_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Reduire_Mnu = New System.Windows.Forms.ToolStripButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.MenuICO.SuspendLayout()
        Me.Menu_Tls.SuspendLayout()
        Me.SuspendLayout()
        '
        'Select_NbrHeure
        '
        Me.Select_NbrHeure.BackColor = System.Drawing.Color.Silver
        Me.Select_NbrHeure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Select_NbrHeure.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Select_NbrHeure.FormattingEnabled = True
        Me.Select_NbrHeure.Items.AddRange(New Object() {"1 Heures", "2 Heures", "3 Heures"})
        Me.Select_NbrHeure.Location = New System.Drawing.Point(427, 45)
        Me.Select_NbrHeure.Name = "Select_NbrHeure"
        Me.Select_NbrHeure.Size = New System.Drawing.Size(165, 33)
        Me.Select_NbrHeure.TabIndex = 9
        Me.Select_NbrHeure.Text = "Selectionner"
        '
        'Select_NbrMinutes
        '
        Me.Select_NbrMinutes.BackColor = System.Drawing.Color.Silver
        Me.Select_NbrMinutes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Select_NbrMinutes.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Select_NbrMinutes.FormattingEnabled = True
        Me.Select_NbrMinutes.Items.AddRange(New Object() {"2 Minutes", "3 Minutes", "4 Minutes", "5 Minutes", "10 Minutes"})
        Me.Select_NbrMinutes.Location = New System.Drawing.Point(427, 89)
        Me.Select_NbrMinutes.Name = "Select_NbrMinutes"
        Me.Select_NbrMinutes.Size = New System.Drawing.Size(165, 33)
        Me.Select_NbrMinutes.TabIndex = 1
        Me.Select_NbrMinutes.Text = "Selectionner"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(409, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Faire une pause toutes les * Heures :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(339, 25)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Faire une pause de * Minutes :"
        '
        'StatICO
        '
        Me.StatICO.BalloonTipTitle = "Clique droit"
        Me.StatICO.ContextMenuStrip = Me.MenuICO
        Me.StatICO.Icon = CType(resources.GetObject("StatICO.Icon"), System.Drawing.Icon)
        Me.StatICO.Text = "2bout"
        Me.StatICO.Visible = True
        '
        'MenuICO
        '
        Me.MenuICO.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ouvrir_Mnu})
        Me.MenuICO.Name = "MenuICO"
        Me.MenuICO.Size = New System.Drawing.Size(108, 26)
        Me.MenuICO.Text = "Ouvrir"
        '
        'Ouvrir_Mnu
        '
        Me.Ouvrir_Mnu.Name = "Ouvrir_Mnu"
        Me.Ouvrir_Mnu.Size = New System.Drawing.Size(107, 22)
        Me.Ouvrir_Mnu.Text = "Ouvrir"
        '
        'Demarrer_Btn
        '
        Me.Demarrer_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Demarrer_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Demarrer_Btn.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Demarrer_Btn.ForeColor = System.Drawing.Color.Black
        Me.Demarrer_Btn.Location = New System.Drawing.Point(17, 140)
        Me.Demarrer_Btn.Name = "Demarrer_Btn"
        Me.Demarrer_Btn.Size = New System.Drawing.Size(575, 41)
        Me.Demarrer_Btn.TabIndex = 5
        Me.Demarrer_Btn.Text = "Commencer le travail"
        Me.Demarrer_Btn.UseVisualStyleBackColor = True
        '
        'TimO_Heure
        '
        Me.TimO_Heure.Interval = 1
        '
        'ctrlActivity
        '
        Me.ctrlActivity.Location = New System.Drawing.Point(17, 208)
        Me.ctrlActivity.Name = "ctrlActivity"
        Me.ctrlActivity.Size = New System.Drawing.Size(33, 20)
        Me.ctrlActivity.TabIndex = 7
        Me.ctrlActivity.Text = "none"
        Me.ctrlActivity.Visible = False
        '
        'Menu_Tls
        '
        Me.Menu_Tls.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.Menu_Tls.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Menu_Tls.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.Menu_Tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Main_Mnu, Me.Reduire_Mnu})
        Me.Menu_Tls.Location = New System.Drawing.Point(0, 0)
        Me.Menu_Tls.Name = "Menu_Tls"
        Me.Menu_Tls.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Menu_Tls.Size = New System.Drawing.Size(609, 31)
        Me.Menu_Tls.TabIndex = 8
        Me.Menu_Tls.Text = "ToolStrip1"
        '
        'Main_Mnu
        '
        Me.Main_Mnu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Main_Mnu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Update_Mnu, Me.ToolStripSeparator1, Me.Quit_Mnu})
        Me.Main_Mnu.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_Mnu.ForeColor = System.Drawing.Color.Black
        Me.Main_Mnu.Image = CType(resources.GetObject("Main_Mnu.Image"), System.Drawing.Image)
        Me.Main_Mnu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Main_Mnu.Name = "Main_Mnu"
        Me.Main_Mnu.Size = New System.Drawing.Size(74, 28)
        Me.Main_Mnu.Text = "Menu"
        '
        'Update_Mnu
        '
        Me.Update_Mnu.Image = CType(resources.GetObject("Update_Mnu.Image"), System.Drawing.Image)
        Me.Update_Mnu.Name = "Update_Mnu"
        Me.Update_Mnu.Size = New System.Drawing.Size(190, 28)
        Me.Update_Mnu.Text = "Mise à Jour"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'Quit_Mnu
        '
        Me.Quit_Mnu.Image = CType(resources.GetObject("Quit_Mnu.Image"), System.Drawing.Image)
        Me.Quit_Mnu.Name = "Quit_Mnu"
        Me.Quit_Mnu.Size = New System.Drawing.Size(190, 28)
        Me.Quit_Mnu.Text = "Quitter"
        '
        'Reduire_Mnu
        '
        Me.Reduire_Mnu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Reduire_Mnu.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reduire_Mnu.Image = CType(resources.GetObject("Reduire_Mnu.Image"), System.Drawing.Image)
        Me.Reduire_Mnu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Reduire_Mnu.Name = "Reduire_Mnu"
        Me.Reduire_Mnu.Size = New System.Drawing.Size(87, 28)
        Me.Reduire_Mnu.Text = "Réduire"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(56, 208)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(29, 20)
        Me.TextBox1.TabIndex = 0
        '
        'Main_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(609, 195)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Menu_Tls)
        Me.Controls.Add(Me.ctrlActivity)
        Me.Controls.Add(Me.Demarrer_Btn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Select_NbrMinutes)
        Me.Controls.Add(Me.Select_NbrHeure)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Main_Frm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "2bout"
        Me.MenuICO.ResumeLayout(False)
        Me.Menu_Tls.ResumeLayout(False)
        Me.Menu_Tls.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Select_NbrHeure As System.Windows.Forms.ComboBox
    Friend WithEvents Select_NbrMinutes As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatICO As System.Windows.Forms.NotifyIcon
    Friend WithEvents MenuICO As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Demarrer_Btn As System.Windows.Forms.Button
    Friend WithEvents TimO_Heure As System.Windows.Forms.Timer
    Friend WithEvents ctrlActivity As System.Windows.Forms.TextBox
    Friend WithEvents Menu_Tls As System.Windows.Forms.ToolStrip
    Friend WithEvents Main_Mnu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Update_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Quit_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Reduire_Mnu As System.Windows.Forms.ToolStripButton
    Friend WithEvents Ouvrir_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
