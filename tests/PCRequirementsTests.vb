<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class PCRequirementsTests

    <Fact>
    Sub DescribesThisMachineFromWmi()
        ' A fresh random folder keeps files from other runs out of the repository.
        Dim repository = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' The leading spaces are trimmed in the value checked below.
        File.WriteAllText(Path.Combine(repository, "Win32_Processor.txt"), "Name=   Test CPU 3.0GHz")
        ' Two instances; the asserts expect the second card: 3221225472 bytes / 1073741824 = 3 GB.
        File.WriteAllText(Path.Combine(repository, "Win32_VideoController.txt"),
                          "Name=First Card" & vbLf & "AdapterRAM=1073741824" & vbLf & vbLf & "Name=Second Card" & vbLf & "AdapterRAM=3221225472")
        ' The variable is process-wide, which is why parallel test runs are disabled for the
        ' assembly.
        Environment.SetEnvironmentVariable("WMI_REPOSITORY", repository)
        Dim pc As New PCRequirements
        Assert.Equal("Test CPU 3.0GHz", pc.Requirement(PCRequirements.Type.Processor))
        Assert.Equal("3221225472 Bytes (3 GB)", pc.Requirement(PCRequirements.Type.VideoMemory))
        Assert.Equal("Second Card", pc.Requirement(PCRequirements.Type.VideoCard))
        ' No class file is written for these, so only their format is checked.
        Assert.Matches("^\d+ Bytes \([\d.]+ GB\)$", pc.Requirement(PCRequirements.Type.Memory))
        Assert.Matches("^[\d.]+ GB Free Of [\d.]+ GB$", pc.Requirement(PCRequirements.Type.HardDrive))

        File.Delete(Path.Combine(repository, "Win32_VideoController.txt"))
        ' pc was built before the file was deleted, so the lookup is made when Requirement is
        ' called.
        Assert.Null(pc.Requirement(PCRequirements.Type.VideoCard))
    End Sub

End Class
