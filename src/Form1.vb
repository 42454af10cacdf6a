' Gathers hardware and system details through WMI queries and Devices.ComputerInfo, then shows
' them as text in Form2's text box. GetInfo turns one InfoTypes value into a display string. The
' info button maps ComboBox2's index onto that enum. The drive button reports total and free space
' for the drive selected in GhostComboBox1, which Form1_Load fills with the logical drive roots.
' Other buttons minimize the window or end the program.
Imports System.Management

Public Class Form1

    Public Enum InfoTypes
        OperatingSystemName
        ProcessorName
        AmountOfMemory
        VideocardName
        VideocardMem
    End Enum

    ''' <summary>
    ''' Builds both WMI searchers on every call, even when the requested value comes from
    ''' ComputerInfo and no query runs.
    ''' </summary>
    Public Function GetInfo(ByVal InfoType As InfoTypes) As String

        Dim CPUName As String
        Dim VideocardMemory As String
        Dim VideocardName As String
        Dim CurrentComputerInfo As New Devices.ComputerInfo
        Dim GetCurrentVideocardInfo As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_VideoController")
        Dim GetCurrentCPUInfo As New ManagementObjectSearcher("SELECT * FROM Win32_Processor")

        Dim informacion As String

        If InfoType = InfoTypes.OperatingSystemName Then
            informacion = CurrentComputerInfo.OSFullName
        Else


            If InfoType = InfoTypes.ProcessorName Then
                ' With more than one processor, each pass overwrites CPUName, so only the last one
                ' returned is kept. With none, CPUName stays Nothing and that is what is returned.
                For Each WhatProcessorName As ManagementObject In GetCurrentCPUInfo.Get
                    CPUName = WhatProcessorName.GetPropertyValue("Name").ToString
                Next
                informacion = CPUName
            Else

                If InfoType = InfoTypes.AmountOfMemory Then
                    ' Converts bytes to megabytes, rounded to two places; for example, 8589934592
                    ' bytes becomes 8192 MB.
                    informacion = Math.Round(Val(CurrentComputerInfo.TotalPhysicalMemory) / 1024 / 1024, 2) & " MB"
                Else

                    If InfoType = InfoTypes.VideocardName Then
                        ' Like the processor loop, the last video controller reported wins when
                        ' several are present.
                        For Each WhatCardName As ManagementObject In GetCurrentVideocardInfo.Get
                            VideocardName = WhatCardName.GetPropertyValue("Name").ToString

                        Next
                        informacion = VideocardName
                    Else

                        If InfoType = InfoTypes.VideocardMem Then
                            For Each WhatMemoryAmount As ManagementObject In GetCurrentVideocardInfo.Get
                                ' Convert.ToString turns a missing AdapterRAM into an empty
                                ' string, which Val reads as 0, so the result is "0 MB" rather
                                ' than an exception. For example, 1073741824 gives 1024 MB.
                                VideocardMemory = Convert.ToString(WhatMemoryAmount.GetPropertyValue("AdapterRAM"))
                            Next
                            informacion = Math.Round(Val(VideocardMemory) / 1024 / 1024, 2) & " MB"
                        End If

                    End If

                End If
            End If

        End If

        Return informacion

    End Function

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Presets both combo boxes to their first entry so a button pressed before any choice
        ' still has an index to use.
        ComboBox2.SelectedIndex = 0

        For Each dir As String In System.IO.Directory.GetLogicalDrives()
            GhostComboBox1.Items.Add(dir)
        Next
        GhostComboBox1.SelectedIndex = 0


    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GhostComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GhostComboBox1.SelectedIndexChanged

    End Sub

    Private Sub GhostButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GhostButton1.Click
        Try
            ' Uses the combo index to pick the drive at that same position in
            ' My.Computer.FileSystem.Drives. Sizes are divided by 1024 three times; for example,
            ' 536870912000 bytes shows as 500 GB.
            Form2.GhostTextBox1.Text = "Total Space: " & Math.Round(Val(My.Computer.FileSystem.Drives(GhostComboBox1.SelectedIndex).TotalSize) / 1024 / 1024 / 1024, 2) & " GB" & vbNewLine & vbNewLine & "Free Space: " & Math.Round(Val(My.Computer.FileSystem.Drives(GhostComboBox1.SelectedIndex).AvailableFreeSpace) / 1024 / 1024 / 1024, 2) & " GB"
            Form2.Show()
        Catch ex As Exception
            ' Any failure while reading the drive, such as a drive that is not ready, ends up
            ' here.
            MsgBox("The drive partition is invalid!", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub GhostButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GhostButton2.Click
        ' Indexes 0 to 4 follow the InfoTypes order. Any other index leaves Form2 unchanged and
        ' hidden.
        If ComboBox2.SelectedIndex = 0 Then
            Form2.GhostTextBox1.Text = GetInfo(InfoTypes.OperatingSystemName)
            Form2.Show()
        Else
            If ComboBox2.SelectedIndex = 1 Then
                Form2.GhostTextBox1.Text = GetInfo(InfoTypes.ProcessorName)
                Form2.Show()
            Else

                If ComboBox2.SelectedIndex = 2 Then
                    Form2.GhostTextBox1.Text = GetInfo(InfoTypes.AmountOfMemory)
                    Form2.Show()
                Else
                    If ComboBox2.SelectedIndex = 3 Then
                        Form2.GhostTextBox1.Text = GetInfo(InfoTypes.VideocardName)
                        Form2.Show()
                    Else
                        If ComboBox2.SelectedIndex = 4 Then
                            Form2.GhostTextBox1.Text = GetInfo(InfoTypes.VideocardMem)
                            Form2.Show()
                        End If
                    End If

                End If


            End If

        End If

    End Sub

    Private Sub GhostButton4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GhostButton4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub GhostButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GhostButton3.Click
        End
    End Sub
End Class
