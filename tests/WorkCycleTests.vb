<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs on Ui's single window thread and, with parallelization turned off for the
''' assembly, one after another, since they all share the program's default form instances.
''' </summary>
Public Class WorkCycleTests
    <Fact>
    Sub StartCreatesTheMainWindowWithItsResources()
        OnUi(Sub()
                 Forms.Main_Frm = Nothing
                 Dim app = _2bout.My.MyProject.Application
                 ' Invoking the protected OnCreateMainForm does what the application framework
                 ' does at start, and the protected MainForm it sets must be the default Main_Frm
                 ' instance.
                 app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
                 Dim f = DirectCast(app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), _2bout.Main_Frm)
                 Assert.Same(Forms.Main_Frm, f)
                 Assert.NotNull(f.Icon)
                 Assert.NotNull(f.StatICO.Icon)
                 Assert.NotNull(f.Quit_Mnu.Image)
             End Sub)
    End Sub

    <Fact>
    Sub StartWorkNeedsBothLengthsThenHidesAndRunsTheWorkClock()
        OnUi(Sub()
                 Dim f = NewMain()
                 ' With no lengths chosen the click only warns, and the button text, clock and
                 ' opacity stay as they were.
                 Assert.Equal({"Selectionnez d'abord le temps de travail et de pause !"}, Answered(Sub() f.Demarrer_Btn.PerformClick()))
                 Assert.Equal("Commencer le travail", f.Demarrer_Btn.Text)
                 Assert.False(f.TimO_Heure.Enabled)
                 Assert.Equal(1.0, f.Opacity)

                 ' Index 0 in both lists is enough to start; afterwards the window hides through
                 ' Opacity rather than Visible, and the work stopwatch and clock run.
                 f.Select_NbrHeure.SelectedIndex = 0
                 f.Select_NbrMinutes.SelectedIndex = 0
                 f.Demarrer_Btn.PerformClick()
                 Assert.Equal("Travail en cour", f.Demarrer_Btn.Text)
                 Assert.Equal("Travail en cour", f.StatICO.Text)
                 Assert.True(f.valueTEMPS.IsRunning)
                 Assert.True(f.TimO_Heure.Enabled)
                 Assert.Equal(0.0, f.Opacity)
             End Sub)
    End Sub

    <Fact>
    Sub ReduceHidesAndTrayOpenShows()
        OnUi(Sub()
                 Dim f = NewMain()
                 f.Reduire_Mnu.PerformClick()
                 Assert.Equal(0.0, f.Opacity)
                 f.Ouvrir_Mnu.PerformClick()
                 Assert.Equal(1.0, f.Opacity)
             End Sub)
    End Sub

    <Fact>
    Sub EndOfWorkOffersThePauseAndEndOfPauseOffersWork()
        OnUi(Sub()
                 Dim f = NewMain()
                 f.Select_NbrHeure.SelectedIndex = 2
                 f.Select_NbrMinutes.SelectedIndex = 4
                 f.Demarrer_Btn.PerformClick()
                 ' A zero ValTime and one direct tick, called with the form as sender, reach the
                 ' end of work at once instead of waiting out the chosen length.
                 SetField(f, "ValTime", "00:00:00.0000000")
                 CallSub(f, "TimO_Heure_Tick")
                 Assert.False(f.TimO_Heure.Enabled)
                 Assert.Equal("Il est temps de prendre une pause", Forms.Annonce_Frm.TextAnnonce_Lbl.Text)
                 Forms.Annonce_Frm.Start_Btn.PerformClick()
                 Assert.Equal("Pause en cour", f.Demarrer_Btn.Text)
                 Assert.True(f.valueMINUTES.IsRunning)
                 Assert.False(f.valueTEMPS.IsRunning)

                 ' This is the same path for the pause, through ValMinute; the two stopwatches
                 ' swap, so only one is running in each state.
                 SetField(f, "ValMinute", "00:00:00.0000000")
                 CallSub(f, "TimO_Heure_Tick")
                 Assert.Equal("Il est temps de travailler", Forms.Annonce_Frm.TextAnnonce_Lbl.Text)
                 Forms.Annonce_Frm.Start_Btn.PerformClick()
                 Assert.Equal("Travail en cour", f.Demarrer_Btn.Text)
                 Assert.True(f.valueTEMPS.IsRunning)
                 Assert.False(f.valueMINUTES.IsRunning)
             End Sub)
    End Sub

    <Fact>
    Sub DraggingMovesTheWindowFromWhereItWasGrabbed()
        OnUi(Sub()
                 Dim f = NewMain()
                 Cursor.Position = New Point(300, 300)
                 ' The protected Control handlers raise the form's own mouse events: a left-button
                 ' grab at client point (10, 20) with the cursor at (300, 300) should put the
                 ' window at (290, 280), and the check uses the cursor position read back.
                 GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New MouseEventArgs(MouseButtons.Left, 1, 10, 20, 0)})
                 GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New MouseEventArgs(MouseButtons.Left, 0, 10, 20, 0)})
                 Assert.Equal(New Point(Cursor.Position.X - 10, Cursor.Position.Y - 20), f.Location)
             End Sub)
    End Sub
End Class
