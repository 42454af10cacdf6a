''' <summary>
''' Drives Form1 and Form2 the way a user would: it finds their controls by name, calls the
''' protected OnClick and mouse handlers through reflection, and then checks Form2's text, the
''' clipboard, the window state and the form bounds. GetInfoFrom is the shared path: pick a list
''' item, press a button, then fetch the open Form2 by name. WMI lookups read instance files from
''' the folder that WMI_REPOSITORY names, and one test fills that folder itself. xUnit builds a new
''' instance for each test, so each test gets its own Form1, and Dispose closes every open form and
''' clears the variable afterwards.
''' </summary>
Public Class ComputerPanelTests
    Implements IDisposable

    Private ReadOnly Main As New Form1

    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        ' Searches nested controls too and takes the first match; a name that isn't found throws
        ' rather than giving Nothing.
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Shared Sub Press(ByVal button As Control)
        ' Calling the protected OnClick raises Click without any real input.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
    End Sub

    Private Shared Sub Raise(ByVal control As Control, ByVal handler As String, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>
    ''' Chooses an item in one of Form1's lists, presses a button, and gives back the Form2 that opens.
    ''' </summary>
    Private Function GetInfoFrom(ByVal list As String, ByVal index As Integer, ByVal button As String) As Form
        Main.Show()
        CType(Find(Main, list), ComboBox).SelectedIndex = index
        Press(Find(Main, button))
        ' Looks the form up by its Name and gives Nothing if no Form2 is open.
        Return Application.OpenForms("Form2")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied to a list first, because disposing a form takes it out of OpenForms
        ' while the loop is still running.
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            open.Dispose()
        Next
        Environment.SetEnvironmentVariable("WMI_REPOSITORY", Nothing)
    End Sub

    <Fact>
    Public Sub StartSelectsFirstInfoKindAndLogicalDrive()
        Main.Show()
        Dim drives As ComboBox = Find(Main, "GhostComboBox1")
        Assert.Equal(0, CType(Find(Main, "ComboBox2"), ComboBox).SelectedIndex)
        Assert.Equal(Directory.GetLogicalDrives(), drives.Items.Cast(Of String).ToArray())
        Assert.Equal(0, drives.SelectedIndex)
    End Sub

    <Fact>
    Public Sub UpperGetInfoShowsMemoryInMegabytes()
        Dim result As Form = GetInfoFrom("ComboBox2", 2, "GhostButton2")
        Dim text As String = Find(result, "GhostTextBox1").Text
        Assert.Equal(Main.GetInfo(Form1.InfoTypes.AmountOfMemory), text)
        ' Bytes are divided by 1024 twice and rounded to two places, so 8589934592 bytes gives
        ' 8192 MB.
        Assert.Equal(Math.Round(New Devices.ComputerInfo().TotalPhysicalMemory / 1024 / 1024, 2) & " MB", text)
    End Sub

    <Fact>
    Public Sub LowerGetInfoShowsDriveSpace()
        Dim text As String = Find(GetInfoFrom("GhostComboBox1", 0, "GhostButton1"), "GhostTextBox1").Text
        ' Digits may use either separator to suit the culture, and the lines may end in either
        ' newline form.
        Assert.Matches("^Total Space: [\d.,]+ GB\r?\n\r?\nFree Space: [\d.,]+ GB$", text)
    End Sub

    <Fact>
    Public Sub ResultWindowCopiesAndCloses()
        Dim result As Form = GetInfoFrom("ComboBox2", 0, "GhostButton2")
        Press(Find(result, "GhostButton1"))
        Assert.Equal(Find(result, "GhostTextBox1").Text, Clipboard.GetText())
        Press(Find(result, "GhostButton2"))
        Assert.True(result.IsDisposed)
        Assert.Same(GetType(Form2), GetInfoFrom("ComboBox2", 0, "GhostButton2").GetType())
    End Sub

    <Fact>
    Public Sub MinimizeButtonMinimizesForm1()
        Main.Show()
        Press(Find(Main, "GhostButton4"))
        ' The window manager iconifies the window a moment later.
        Assert.True(Threading.SpinWait.SpinUntil(Function()
                                                     ' Pumping messages lets the state change arrive;
                                                     ' SpinUntil gives up and returns False after 5000
                                                     ' ms.
                                                     Application.DoEvents()
                                                     Return Main.WindowState = FormWindowState.Minimized
                                                 End Function, 5000))
    End Sub

    <Fact>
    Public Sub WmiLookupsKeepTheLastInstance()
        Dim repository As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(repository)
        ' A blank line separates the two instances, and the test expects the last one to be
        ' reported.
        File.WriteAllText(Path.Combine(repository, "Win32_Processor.txt"), "Name=First CPU" & vbLf & vbLf & "Name=Second CPU" & vbLf)
        File.WriteAllText(Path.Combine(repository, "Win32_VideoController.txt"), "Name=First card" & vbLf & "AdapterRAM=536870912" & vbLf & vbLf & "Name=Second card" & vbLf & "AdapterRAM=1073741824" & vbLf)
        Environment.SetEnvironmentVariable("WMI_REPOSITORY", repository)
        Try
            Assert.Equal("Second CPU", Main.GetInfo(Form1.InfoTypes.ProcessorName))
            Assert.Equal("Second card", Main.GetInfo(Form1.InfoTypes.VideocardName))
            Assert.Equal("1024 MB", Main.GetInfo(Form1.InfoTypes.VideocardMem))
            File.WriteAllText(Path.Combine(repository, "Win32_VideoController.txt"), "Name=Card with no memory value" & vbLf)
            ' When a block doesn't list AdapterRAM, its value is null, and the test expects that
            ' to show as 0 MB.
            Assert.Equal("0 MB", Main.GetInfo(Form1.InfoTypes.VideocardMem))
        Finally
            Directory.Delete(repository, True)
        End Try
    End Sub

    <Fact>
    Public Sub CustomizationGivesTextBoxColoursAndBack()
        ' The initializer runs the setter after the constructor, and the assertions that follow
        ' list the colours this string must give, in Text, Back, Inner Border, Border order.
        Dim box As New GhostTextBox With {.Customization = "/////wAAAP8AAAD/Wlpa/w=="}
        Dim colors As Bloom() = box.Colors
        Assert.Equal({Color.White.ToArgb(), Color.Black.ToArgb(), Color.Black.ToArgb(), Color.FromArgb(90, 90, 90).ToArgb()}, colors.Select(Function(b) b.Value.ToArgb()))
        Assert.Equal(Color.White.ToArgb(), colors.First(Function(b) b.Name = "Text").Value.ToArgb())
        Assert.Equal(Color.Black.ToArgb(), colors.First(Function(b) b.Name = "Back").Value.ToArgb())
        ' Empty text decodes to no bytes, so no colour changes and the same string reads back.
        box.Customization = ""
        Assert.Equal("/////wAAAP8AAAD/Wlpa/w==", box.Customization)
    End Sub

    <Fact>
    Public Sub DraggingTitleBarMovesFormWithinScreen()
        Dim theme As New GhostTheme With {.Dock = DockStyle.Fill, .Movable = True, .SmartBounds = True, .StartPosition = FormStartPosition.Manual}
        Dim window As New Form With {.Bounds = New Rectangle(100, 100, 200, 150)}
        window.Controls.Add(theme)
        Dim start As Point = window.Location
        ' The point (50, 10) lies inside the 25-pixel title bar and at least 6 pixels from every
        ' edge, so this press starts a move, not a resize.
        Raise(theme, "OnMouseDown", 50, 10)
        Raise(theme, "OnMouseMove", 80, 20)
        Raise(theme, "OnMouseUp", 80, 20)
        ' Moving to (80, 20) gives dx 30 and dy 10 from the press point.
        Assert.Equal(start + New Size(30, 10), window.Location)
        Raise(theme, "OnMouseDown", 50, 10)
        Raise(theme, "OnMouseMove", -5000, 10)
        ' An X of -5000 would push the form off the screen, so SmartBounds stops its left side at
        ' the working area's left.
        Assert.Equal(Screen.FromControl(window).WorkingArea.Left, window.Left)
    End Sub
End Class
