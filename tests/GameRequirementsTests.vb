''' <summary>
''' Serves the games folder from the stub site and makes it the default proxy, then checks each
''' field of one title, the fallback text, and the 404 failure.
''' </summary>
Public Class GameRequirementsTests

    <Fact>
    Sub ReadsEachFieldFromTheSite()
        Dim site As New RequirementsSite.Server(0, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "games"))
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", site.Port)
        Dim expected = {"Windows 7 64-bit", "Intel Core i5-2400 3.1 GHz", "4 GB", "12 GB", "1 GB", "NVIDIA GeForce GTX 460", "DirectX Compatible"}
        For Each field As GameRequirements.Type In [Enum].GetValues(GetType(GameRequirements.Type))
            ' expected is indexed by enum value, so its order must follow the type's values.
            Assert.Equal(expected(field), GameRequirements.Requirement("Star Harbor", field))
        Next

        Assert.Equal("Unknown", GameRequirements.Requirement("Quiet Fields", GameRequirements.Type.SoundCard))
        Assert.Throws(Of WebException)(Function() GameRequirements.Requirement("No Such Game", GameRequirements.Type.OS))
    End Sub

End Class
