' Reports the local machine's OS and hardware as display strings. OS and memory come from
' ComputerInfo, drive sizes from My.Computer.FileSystem, and processor and video data from WMI
' queries. All sources are created on every call, and any exception yields "Unknown".
Imports System.Management

Public Class PCRequirements
    Public Enum Type
        OS
        Processor
        Memory
        HardDrive
        VideoMemory
        VideoCard
    End Enum

    Function Requirement(ByVal ReqType As Type, Optional ByVal DriveIndex As Integer = 0) As String
        Dim str As String
        Dim myinfo As New Microsoft.VisualBasic.Devices.ComputerInfo
        Dim search As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_VideoController")
        Dim scProcessor As New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
        Try
            If ReqType = Type.OS Then
                str = myinfo.OSFullName
            ElseIf ReqType = Type.Processor Then
                ' Each loop pass overwrites str, so with several processors or video adapters only
                ' the last one returned is reported, and no results leave str as Nothing.
                For Each obj As ManagementObject In scProcessor.Get()
                    str = LTrim(obj.GetPropertyValue("Name").ToString())
                Next
            ElseIf ReqType = Type.Memory Then
                ' Bytes are divided by 1024 three times and rounded to two places, so 8589934592
                ' bytes shows as 8 GB.
                str = myinfo.TotalPhysicalMemory & " Bytes" & " (" & Math.Round(Val(myinfo.TotalPhysicalMemory) / 1024 / 1024 / 1024, 2) & " GB" & ")"
            ElseIf ReqType = Type.HardDrive Then
                ' DriveIndex selects from the drive list; an index beyond its end throws and
                ' returns "Unknown".
                str = Math.Round(My.Computer.FileSystem.Drives(DriveIndex).AvailableFreeSpace / 1024 / 1024 / 1024, 2) & " GB Free Of " & Math.Round(My.Computer.FileSystem.Drives(DriveIndex).TotalSize / 1024 / 1024 / 1024, 2) & " GB"
            ElseIf ReqType = Type.VideoMemory Then
                For Each obj As ManagementObject In search.Get()
                    str = obj.GetPropertyValue("AdapterRAM").ToString() & " Bytes" & " (" & Math.Round(Val(obj.GetPropertyValue("AdapterRAM").ToString) / 1024 / 1024 / 1024, 2) & " GB" & ")"
                Next
            ElseIf ReqType = Type.VideoCard Then
                For Each obj As ManagementObject In search.Get()
                    str = obj.GetPropertyValue("Name").ToString()
                Next
            End If
        Catch ex As Exception
            str = "Unknown"
        End Try
        Return str
    End Function

End Class
