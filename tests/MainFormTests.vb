''' <summary>
''' Drives the form against the stub WMI files and stub site, and checks that the built program
''' starts and stays running.
''' </summary>
Public Class MainFormTests

    <Fact>
    Sub ShowsThisPCThenTheGameTyped()
        ' Set before the form is created, because Load reads the PC values.
        Environment.SetEnvironmentVariable("WMI_REPOSITORY", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "wmi"))
        Dim site As New RequirementsSite.Server(0, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "games"))
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", site.Port)
        Using form As New MainForm
            form.Show()
            Dim list = CType(form.Controls("RequirementsList"), ListView)
            ' Column 2 holds the PC value and column 1 the game value.
            Assert.Equal("NVIDIA GeForce GTX 760", list.Items(GameRequirements.Type.VideoCard).SubItems(2).Text)

            form.Controls("TitleBox").Text = "Star Harbor"
            CType(form.Controls("CheckButton"), Button).PerformClick()
            Assert.Equal("NVIDIA GeForce GTX 460", list.Items(GameRequirements.Type.VideoCard).SubItems(1).Text)
        End Using
    End Sub

    <Fact>
    Sub ProgramStartsWithTheMainForm()
        Using program = Process.Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PriveRen.exe") & """")
            ' A false result means the program was still running after five seconds, so its window
            ' stayed open; it is then killed.
            Assert.False(program.WaitForExit(5000))
            program.Kill()
        End Using
    End Sub

End Class
