' Runs a work/pause reminder in a draggable borderless window, and compares a downloaded version
' number with the one kept in the registry. Choosing entries in the two duration lists stores
' target durations as fixed-width text. The start button starts a stopwatch and the timer. Each
' tick compares the elapsed time as text with the target, then shows Annonce_Frm and plays an
' alarm. On load the registry version is written first, and the remote version file is then
' fetched into the temp folder and compared. Handlers report failures by setting NotifERROR and
' then calling AlertERROR, which appends the message to a log file.
Imports System.IO
Imports Microsoft
Imports System.Text
Imports Microsoft.Win32

Public Class Main_Frm
    Dim FolderTemp As String = Environment.GetEnvironmentVariable("temp")
    Dim VersionUpdt As String = "1" 'Version de update #########################################################################################################
    Dim NameSoft As String = "2bout" 'Nom du Logiciel
    ''' <summary>
    ''' Holds the number read from the downloaded version file; both update checks share it, so each
    ''' overwrites the last value.
    ''' </summary>
    Dim VerifUpdateWeb As Integer

    Dim AdressFihUpdt As String = "http://updates.example/2013/updat2bout.ini" 'Adresse pour le fichier Version
    Dim NameFihUpdtSave As String = "updat2bout.ini" 'enregistrer le fichier Version temporaire pour comparer (ne pas changer)
    Dim SiteUpdt As String = "http://updates.example/?p=434" 'Adresse du site de telechargement de la mise à jours
    ''' <summary>
    ''' AlertERROR takes no arguments, so each catch block must set this before calling it.
    ''' </summary>
    Dim NotifERROR As String


    Public ValStat As String
    Public valueTEMPS As New Stopwatch
    Public valueMINUTES As New Stopwatch

    ''' <summary>
    ''' Target durations as text in TimeSpan.ToString form ("hh:mm:ss.fffffff"), compared as strings
    ''' with the stopwatch's elapsed text in the timer tick.
    ''' </summary>
    Dim ValTime As String
    Dim ValMinute As String

    Private mouseOffset As Point 'Déplacement souris

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here rather than with Handles; without it mouseOffset stays at (0,0)
        ' and dragging would pin the form's top-left corner to the cursor.
        AddHandler Me.MouseDown, AddressOf Main_Frm_MouseDown
    End Sub

    Private Sub Main_Frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Order matters: CreaUpdate writes the VerifUpdate registry value that UpdateVerif then
        ' reads back.
        Call CreaUpdate()
        Call UpdateVerif()
    End Sub

    Private Sub Main_Frm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouseOffset = New Point(-e.X, -e.Y)
    End Sub

    Private Sub Main_Frm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim myPosition As Point = Control.MousePosition
            myPosition.Offset(mouseOffset.X, mouseOffset.Y)
            ' Adding the negated click offset keeps the grabbed point under the cursor: a click at
            ' (30,10) with the cursor at screen (500,300) puts the form at (470,290).
            Me.Location = myPosition
        End If
    End Sub

    Private Sub Demarrer_Btn_Click(sender As Object, e As EventArgs) Handles Demarrer_Btn.Click
        Try
            ' Refuses to start while either list still shows its placeholder; an unset ValTime or
            ' ValMinute would compare as an empty string and end the phase on the first tick.
            If Select_NbrHeure.Text = "Selectionner" Or Select_NbrMinutes.Text = "Selectionner" Then
                MessageBox.Show("Selectionnez d'abord le temps de travail et de pause !")
            Else
                If Demarrer_Btn.Text = "Commencer le travail" Then
                    ctrlActivity.Text = "1"
                    TimO_Heure.Enabled = True
                    valueTEMPS.Start()
                    Demarrer_Btn.Text = "Travail en cour"
                    StatICO.Text = "Travail en cour"
                    Me.Opacity = 0
                End If
            End If
        Catch ex As Exception
            NotifERROR = "Demarrer_Btn_Click -- " & ex.Message
            Call AlertERROR()
        End Try
    End Sub

    Private Sub TimO_Heure_Tick(sender As Object, e As EventArgs) Handles TimO_Heure.Tick
        Try
            If ctrlActivity.Text = "0" Then
                ' Plain string comparison orders correctly because both sides share the same
                ' fixed-width layout under one day: "00:02:05.1234567" >= "00:02:00.0000000", so
                ' the pause ends.
                If (valueMINUTES.Elapsed.ToString >= ValMinute) Then
                    ' The timer is disabled and the stopwatch reset so that no further tick fires
                    ' and the next phase starts from zero.
                    TimO_Heure.Enabled = False
                    valueMINUTES.Stop()
                    valueMINUTES.Reset()
                    ValStat = 0 'repos
                    Annonce_Frm.Show()
                    My.Computer.Audio.Play(Application.StartupPath + "\Alarm10.wav")
                End If
            End If

            If ctrlActivity.Text = "1" Then
                If (valueTEMPS.Elapsed.ToString >= ValTime) Then
                    TimO_Heure.Enabled = False
                    valueTEMPS.Stop()
                    valueTEMPS.Reset()
                    ValStat = 1 'Travail
                    Annonce_Frm.Show()
                    My.Computer.Audio.Play(Application.StartupPath + "\Alarm01.wav")
                End If
            End If
        Catch ex As Exception
            NotifERROR = "TimO_Heure_Tick -- " & ex.Message
            Call AlertERROR()
        End Try
    End Sub

    Private Sub Select_NbrHeure_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Select_NbrHeure.SelectedIndexChanged
        Try
            ' Indexes 0 to 2 map to 1, 2 and 3 hours; any other index, including -1, leaves
            ' ValTime unchanged. The seven fractional digits match the stopwatch text.
            If Select_NbrHeure.SelectedIndex = 0 Then
                ValTime = "01:00:00.0000000"
            End If
            If Select_NbrHeure.SelectedIndex = 1 Then
                ValTime = "02:00:00.0000000"
            End If
            If Select_NbrHeure.SelectedIndex = 2 Then
                ValTime = "03:00:00.0000000"
            End If
        Catch ex As Exception
            NotifERROR = "Select_NbrHeure_SelectedIndexChanged -- " & ex.Message
            Call AlertERROR()
        End Try
    End Sub

    Private Sub Select_NbrMinutes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Select_NbrMinutes.SelectedIndexChanged
        Try
            ' Indexes 0 to 4 map to 2, 3, 4, 5 and 10 minutes; other indexes keep the previous
            ' value.
            If Select_NbrMinutes.SelectedIndex = 0 Then
                ValMinute = "00:02:00.0000000"
            End If
            If Select_NbrMinutes.SelectedIndex = 1 Then
                ValMinute = "00:03:00.0000000"
            End If
            If Select_NbrMinutes.SelectedIndex = 2 Then
                ValMinute = "00:04:00.0000000"
            End If
            If Select_NbrMinutes.SelectedIndex = 3 Then
                ValMinute = "00:05:00.0000000"
            End If
            If Select_NbrMinutes.SelectedIndex = 4 Then
                ValMinute = "00:10:00.0000000"
            End If
        Catch ex As Exception
            NotifERROR = "Select_NbrMinutes_SelectedIndexChanged -- " & ex.Message
            Call AlertERROR()
        End Try
    End Sub

    Private Sub Reduire_Mnu_Click(sender As Object, e As EventArgs) Handles Reduire_Mnu.Click
        Me.Opacity = 0
    End Sub

    Private Sub Ouvrir_Mnu_Click(sender As Object, e As EventArgs) Handles Ouvrir_Mnu.Click
        Me.Opacity = 100
    End Sub

    Private Sub Quit_Mnu_Click(sender As Object, e As EventArgs) Handles Quit_Mnu.Click
        ' End terminates the process at once, without the usual form closing events.
        TimO_Heure.Stop()
        End
    End Sub

    Private Sub Update_Mnu_Click(sender As Object, e As EventArgs) Handles Update_Mnu.Click
        Call UpdateVerifClik()
    End Sub

#Region "Function #################################"
    'Crée la clef update dans le registry c:User/Software/  modifié si besoin ##########################################################################
    Private Sub CreaUpdate()
        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            ' CreateSubKey opens the key or creates it, and the value is rewritten on every start,
            ' so the registry holds this build's VersionUpdt.
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\" & NameSoft)
            regKey.SetValue("VerifUpdate", VersionUpdt, Microsoft.Win32.RegistryValueKind.String)
        Catch ex As Exception
            NotifERROR = "CreaUpdate -- " & ex.Message
            Call AlertERROR()
        End Try
    End Sub
    'Verifie si le fichier update existe et le remplace si besoin ainsi que le registry
    Private Sub UpdateVerif()
        If File.Exists(FolderTemp & "\" & NameFihUpdtSave) Then
            Kill(FolderTemp & "\" & NameFihUpdtSave)
        End If
        Try
            My.Computer.Network.DownloadFile(AdressFihUpdt, FolderTemp & "\" & NameFihUpdtSave)
            ' VerifUpdateWeb is an Integer, so the file text must convert to a number; otherwise
            ' the conversion throws and the error is logged.
            'Read the file 
            Using FiReader As New StreamReader(FolderTemp & "\" & NameFihUpdtSave, Encoding.Default)
                'Put the content into a string 
                VerifUpdateWeb = FiReader.ReadToEnd
            End Using

            ' The comparison below converts between the Integer and this text: a file containing 2
            ' against a registry value of "1" announces an update, while 1 against "1" does not.
            Dim regValu As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\" & NameSoft, "VerifUpdate", Nothing)

            If VerifUpdateWeb <> regValu Then
                Call AnnonceUpdate() 'Notifie si il ya eune mise à jours 1-Yes / 2-No
            End If
        Catch ex As Exception
            ' On any failure, including a download error or non-numeric content, an empty file
            ' replaces the download before the error is logged.
            File.Create(FolderTemp & "\" & NameFihUpdtSave).Close()
            NotifERROR = "UpdateVerif() -- " & ex.Message
            Call AlertERROR()
        End Try
    End Sub
    Private Sub UpdateVerifClik()
        If File.Exists(FolderTemp & "\" & NameFihUpdtSave) Then
            Kill(FolderTemp & "\" & NameFihUpdtSave)
        End If
        Try
            My.Computer.Network.DownloadFile(AdressFihUpdt, FolderTemp & "\" & NameFihUpdtSave)
            'Read the file 
            Using FiReader As New StreamReader(FolderTemp & "\" & NameFihUpdtSave, Encoding.Default)
                'Put the content into a string 
                VerifUpdateWeb = FiReader.ReadToEnd
            End Using

            Dim regValu As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\" & NameSoft, "VerifUpdate", Nothing)

            If VerifUpdateWeb <> regValu Then
                Call AnnonceUpdate() 'Notifie si il ya eune mise à jours 1-Yes / 2-No
            Else
                MsgBox("Aucune mise à jour disponible", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            File.Create(FolderTemp & "\" & NameFihUpdtSave).Close()
            NotifERROR = "UpdateVerifClik() -- " & ex.Message
            Call AlertERROR()
        End Try
    End Sub
    Private Sub AnnonceUpdate()
        If MessageBox.Show("Une mise à jour pour " & NameSoft & " est diponible voulez-vous la télécharger ?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try
                ' Opens the download page with the system's default handler, then End quits the
                ' application; answering No leaves it running.
                System.Diagnostics.Process.Start(SiteUpdt)
                End
            Catch ex As Exception
                NotifERROR = "AnnonceUpdate() -- " & ex.Message
                Call AlertERROR()
            End Try
        End If
    End Sub

    Private Sub AlertERROR()
        Try
            Dim monfichier As StreamWriter
            ' Appends one framed block per error, with the time and NotifERROR, to msgERROR.txt in
            ' the application folder, creating the file if it is absent.
            monfichier = File.AppendText(Application.StartupPath + "\msgERROR.txt")
            monfichier.Write("############################################################" + Microsoft.VisualBasic.vbCrLf)
            monfichier.Write(Date.Now & " - " & "2bout error message - Main_Frm " + Microsoft.VisualBasic.vbCrLf)
            monfichier.Write("------------------------------------------------------------" + Microsoft.VisualBasic.vbCrLf)
            monfichier.Write(NotifERROR + Microsoft.VisualBasic.vbCrLf)
            monfichier.Write("############################################################" + Microsoft.VisualBasic.vbCrLf)
            monfichier.WriteLine()
            monfichier.Close()
        Catch ex As Exception
            ' If logging itself fails, the message is only kept in NotifERROR; nothing is shown or
            ' written.
            NotifERROR = "AlertERROR() -- " & ex.Message
        End Try
    End Sub
#End Region
End Class
