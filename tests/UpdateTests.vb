Public Class UpdateTests
    <Fact>
    Sub LoadAsksOnlyWhenTheServedVersionDiffers()
        OnUi(Sub()
                 Assert.Empty(Answered(Sub() NewMain()))

                 Serve("2")
                 Assert.Equal({"Une mise à jour pour 2bout est diponible voulez-vous la télécharger ?"}, Answered(Sub() NewMain()))
                 Assert.True(Forms.Main_Frm.Visible)
             End Sub)
    End Sub

    <Fact>
    Sub MenuCheckWithTheSameVersionSaysThereIsNone()
        OnUi(Sub()
                 Dim f = NewMain()
                 Assert.Equal({"Aucune mise à jour disponible"}, Answered(Sub() f.Update_Mnu.PerformClick()))
             End Sub)
    End Sub

    <Fact>
    Sub FailedDownloadOrNonNumericVersionIsLoggedAndLeavesAnEmptyVersionFile()
        OnUi(Sub()
                 Dim f = NewMain()
                 Dim log = Path.Combine(Application.StartupPath, "msgERROR.txt")
                 Dim saved = Path.Combine(Environment.GetEnvironmentVariable("temp"), "updat2bout.ini")
                 Dim before = If(File.Exists(log), File.ReadAllText(log), "")
                 WithoutServer(Sub() f.Update_Mnu.PerformClick())
                 ' StartsWith proves the earlier log text is kept, so the error was appended.
                 Assert.StartsWith(before, File.ReadAllText(log))
                 Assert.Contains("UpdateVerifClik() -- ", File.ReadAllText(log).Substring(before.Length))
                 Assert.Equal(0, New FileInfo(saved).Length)

                 ' An error page instead of a version: the file is read, then the number fails.
                 Serve("<html>Not found</html>")
                 before = File.ReadAllText(log)
                 ' Neither the load nor the clicks are wrapped in Answered, so any message box
                 ' opened here would block the UI thread and hang the test.
                 f = NewMain()
                 f.Update_Mnu.PerformClick()
                 f.Update_Mnu.PerformClick()
                 Dim added = File.ReadAllText(log).Substring(before.Length)
                 Assert.Contains("UpdateVerif() -- ", added)
                 Assert.Contains("UpdateVerifClik() -- ", added)
                 Assert.Equal(0, New FileInfo(saved).Length)
             End Sub)
    End Sub
End Class
