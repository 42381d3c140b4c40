''' <summary>
''' A prompt dialog that switches Main_Frm between work and break. On load it reads Main_Frm.ValStat
''' to pick a resume-work or take-a-break message. On click it sets Main_Frm's activity flag,
''' enables TimO_Heure, starts the matching timer, updates the status texts and closes. The click
''' handler picks its branch by comparing the button text with the exact strings set at load, so
''' both places must change together. Errors are logged to msgERROR.txt through AlertERROR.
''' </summary>
Public Class Annonce_Frm
    ''' <summary>
    ''' Holds the message AlertERROR writes, so it must be set before each call.
    ''' </summary>
    Dim NotifERROR As String

    Private Sub Annonce_Frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Any ValStat other than 0 or 1 leaves the designer texts in place, and then a click
            ' matches neither branch and the dialog stays open.
            If Main_Frm.ValStat = 0 Then
                TextAnnonce_Lbl.Text = "Il est temps de travailler"

                Start_Btn.Text = "Cliquez pour continuer le travail"

                Main_Frm.StatICO.Text = "Reprendre le travail"

            End If

            If Main_Frm.ValStat = 1 Then
                TextAnnonce_Lbl.Text = "Il est temps de prendre une pause"

                Start_Btn.Text = "Cliquez pour commencer votre pause"

                Main_Frm.StatICO.Text = "Prendre une pause"

            End If

        Catch ex As Exception

            NotifERROR = "AlertERROR() -- " & ex.Message

            AlertERROR()

        End Try

    End Sub

    Private Sub Start_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Start_Btn.Click

        Try

            If Start_Btn.Text = "Cliquez pour commencer votre pause" Then
                ' "0" marks a break in ctrlActivity; the work branch below writes "1" and starts
                ' valueTEMPS instead of valueMINUTES.
                Main_Frm.ctrlActivity.Text = "0"
                Main_Frm.TimO_Heure.Enabled = True
                Main_Frm.valueMINUTES.Start()

                Main_Frm.Demarrer_Btn.Text = "Pause en cour"

                Main_Frm.StatICO.Text = "Pause en cour"

                Me.Close()

            End If

            If Start_Btn.Text = "Cliquez pour continuer le travail" Then
                Main_Frm.ctrlActivity.Text = "1"
                Main_Frm.TimO_Heure.Enabled = True
                Main_Frm.valueTEMPS.Start()

                Main_Frm.Demarrer_Btn.Text = "Travail en cour"

                Main_Frm.StatICO.Text = "Travail en cour"

                Me.Close()

            End If

        Catch ex As Exception
            NotifERROR = "AlertERROR() -- " & ex.Message

            AlertERROR()

        End Try

    End Sub

    Private Sub AlertERROR()

        Try

            Dim monfichier As System.IO.StreamWriter
            ' AppendText creates the file in the startup folder if it is absent, otherwise it adds
            ' to the end.
            monfichier = IO.File.AppendText(Application.StartupPath & "\msgERROR.txt")
            monfichier.Write("############################################################" & vbCrLf)
            monfichier.Write(DateTime.Now & " - 2bout error message - Annonce_Frm " & vbCrLf)
            monfichier.Write("------------------------------------------------------------" & vbCrLf)
            monfichier.Write(NotifERROR & vbCrLf)
            monfichier.Write("############################################################" & vbCrLf)
            monfichier.WriteLine()
            monfichier.Close()

        Catch ex As Exception

            ' A failure while logging is only kept in NotifERROR and is not shown or retried.
            NotifERROR = "AlertERROR() -- " & ex.Message

        End Try

    End Sub

End Class
