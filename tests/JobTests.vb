<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test starts the program as Sub Main does, against the stand-in's devices.txt, but shows
' frmMain rather than running it: closing it would end the test run (CloseTest covers that).
Public MustInherit Class StartedProgram
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a new form.
    ''' </summary>
    Protected ReadOnly frm As frmMain

    Protected Sub New()
        ' Connect builds a new ServerApp that rereads devices.txt, so values changed by earlier
        ' tests are gone.
        Connect()
        ' A new program starts unfrozen; a failed freeze test must not carry over.
        FreezeEvents = False
        frm = New frmMain()
        frm.Show()
    End Sub

    Protected Shared Function Items(ByVal list As Object) As String()
        ' list is typed Object, so Items is bound late; this works for a ListBox and a ComboBox
        ' alike, and each entry becomes its ToString text.
        Return CType(list.Items, IList).Cast(Of Object).Select(Function(x) x.ToString).ToArray
    End Function

    Protected Shared Function LastLine(ByVal list As ListBox) As String
        ' Last throws on an empty list, so a check that uses it fails when nothing was added.
        Return Items(list).Last
    End Function

    ' Raises an event that only a user's gesture raises, such as a double-click.
    Protected Shared Sub Fire(ByVal target As Control, ByVal onEvent As String)
        ' Finds the protected On method by name and calls it with empty arguments; a wrong name
        ' makes GetMethod return Nothing, and Invoke then throws.
        target.GetType.GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {EventArgs.Empty})
    End Sub
End Class

Public Class JobTests
    Inherits StartedProgram

    <Fact>
    Public Sub Start_ListsEachLocationOnceAndShowsTheFirstDevice()
        ' Locations appear in the order of the file, each one only once, although several devices
        ' share them.
        Assert.Equal({"Living Room", "Kitchen"}, Items(frm.cboLocations))
        Assert.Equal("Living Room", frm.cboLocations.Text)
        Assert.Equal({"Ceiling Light", "Window Shade", "Porch Motion"}, Items(frm.cboDevices))
        Assert.Equal("Ceiling Light", frm.cboDevices.Text)
        Assert.Equal("A1", frm.lblDeviceCode.Text)
        ' A log line is a two-digit date, a time ending in A or P, then the source and the
        ' message, each part set off by " | ".
        Assert.Matches("^\d\d/\d\d/\d\d \d\d:\d\d[AP] \| velnoZo \| Program Started$", LastLine(lstLog))
    End Sub

    <Fact>
    Public Sub ChoosingADevice_ShowsItsDetails()
        ' Setting SelectedIndex raises the change event before the next line runs, so the device
        ' list and the details are already refilled.
        frm.cboLocations.SelectedIndex = 1
        Assert.Equal({"Coffee Maker", "Thermostat", "Counter Light"}, Items(frm.cboDevices))
        Assert.Equal("201", frm.lblReference.Text)
        Assert.Equal("B1", frm.lblDeviceCode.Text)
        Assert.Equal("3 (Off)", frm.lblStatus.Text)
        Assert.Equal("Appliance Module", frm.lblDeviceType.Text)
        Assert.Equal("0 (Off)", frm.lblValue.Text)
        Assert.Equal({"0: Off", "100: On"}, Items(frm.lstValues))
        Assert.Equal("FALSE", frm.Dimable.Text)
        ' misc is shown in hex, padded to five digits.
        Assert.Equal("0x00005", frm.lblMisc.Text)
        Assert.Matches("^\d\d/\d\d/\d\d \d\d:\d\d[AP] \(0 mins\.\)$", frm.lblLastChange.Text)
        Assert.Equal("Edition: Stand-in", Items(frm.lstSystem).First)
        Assert.StartsWith("velnoZo Version ", LastLine(frm.lstSystem))
        Assert.Equal({"Off", "On"}, Items(frm.lstCAPI))
        frm.cboDevices.SelectedIndex = 1
        Assert.Equal("Heat 68 F", frm.txtDeviceString.Text)
        frm.cboDevices.SelectedIndex = 2
        Assert.Equal("TRUE", frm.Dimable.Text)
        Assert.Equal({"On", "Off", "Dim"}, Items(frm.lstCAPI))
    End Sub

    <Fact>
    Public Sub ServerChanges_AddEventLinesAndRedrawTheDeviceOnScreen()
        ' Raise calls HSEvent directly on this thread, so each line is in lstChanges before Apply
        ' returns, in the order of the calls.
        hs.Apply("value A1 40")
        hs.Apply("string A3 Motion")
        hs.Apply("status B1 2")
        ' zwave names reference 102, but its line shows the code A2, so the event line gives the
        ' device's code.
        hs.Apply("zwave 102 50")
        Dim lines() As String = Items(frm.lstChanges)
        Assert.Matches("^\d\d:\d\d \(A1\): Old Value=100  New Value=40$", lines(0))
        Assert.Matches("^\d\d:\d\d \(A3\): New DeviceString=Motion$", lines(1))
        Assert.Matches("^\d\d:\d\d \(B1\): Status Changed, Command=2  Ex=0  Ex2=0$", lines(2))
        Assert.Matches("^\d\d:\d\d \(A2\): Z-Wave New Value=50$", lines(3))
        Assert.Equal("40", frm.lblValue.Text)
    End Sub

    ' A1, a Lamp Module in the Living Room, is on screen; A2 shares its location, B3 its type.
    <Theory>
    <InlineData(0, "A1 A2 B3")>
    <InlineData(1, "A1 A2")>
    <InlineData(2, "A1 B3")>
    <InlineData(3, "A1")>
    Public Sub Filter_ShowsOnlyTheChosenDevicesEvents(ByVal filter As Integer, ByVal shown As String)
        ' The rows give each filter mode: 0 shows all devices, 1 only the same location, 2 only
        ' the same type, and 3 only the device on screen.
        frm.cboFilter.SelectedIndex = filter
        For Each code As String In {"A1", "A2", "B3"}
            hs.Apply("value " & code & " 7")
        Next
        ' A line starts "HH:MM (", which is 7 characters, so characters 7 and 8 are the code:
        ' "12:34 (A1): ..." gives "A1".
        Assert.Equal(shown, String.Join(" ", Items(frm.lstChanges).Select(Function(l) l.Substring(7, 2))))
    End Sub

    <Fact>
    Public Sub LogView_ShowsTheServersLogAndHidesTheFilter()
        ' log goes through WriteLog, whose type 2 event adds the line to lstLog.
        hs.Apply("log Tester hello there")
        Assert.EndsWith(" | Tester | hello there", LastLine(lstLog))
        ' Each click swaps the visible list, and the button's text names the view that the next
        ' click shows.
        frm.btnListbox.PerformClick()
        Assert.Equal("Show Events", frm.btnListbox.Text)
        Assert.True(lstLog.Visible)
        Assert.False(frm.lstChanges.Visible)
        Assert.False(frm.cboFilter.Visible)
        frm.btnListbox.PerformClick()
        Assert.Equal("Show Log", frm.btnListbox.Text)
        Assert.False(lstLog.Visible)
        Assert.True(frm.lstChanges.Visible)
        Assert.True(frm.cboFilter.Visible)
    End Sub

    <Fact>
    Public Sub Freeze_StopsTheJumpToTheNewestLineAndScrollRestoresIt()
        hs.Apply("value A2 1")
        ' Before the freeze, the first line was selected; while frozen, a new line is added but
        ' the selection stays on index 0.
        frm.btnFreeze.PerformClick()
        Assert.Equal("Scroll", frm.btnFreeze.Text)
        hs.Apply("value A2 2")
        Assert.Equal(2, frm.lstChanges.Items.Count)
        Assert.Equal(0, frm.lstChanges.SelectedIndex)
        frm.btnFreeze.PerformClick()
        ' After Scroll is clicked, a new line moves the selection to the newest line, index 2.
        hs.Apply("value A2 3")
        Assert.Equal(2, frm.lstChanges.SelectedIndex)
    End Sub

    <Fact>
    Public Sub EventLine_NamesItsDeviceAndDoubleClickMovesToIt()
        hs.Apply("status B2 17")
        ' An event for a device that is not on screen still names it, as its location, a space,
        ' then its name.
        Assert.Equal("Kitchen Thermostat", frm.lblDeviceName.Text)
        Fire(frm.lstChanges, "OnDoubleClick")
        Assert.Equal("Kitchen", frm.cboLocations.Text)
        Assert.Equal("Thermostat", frm.cboDevices.Text)
        ' 17 has no status name, so the label shows Unknown.
        Assert.Equal("17 (Unknown)", frm.lblStatus.Text)
    End Sub

    <Fact>
    Public Sub EventLine_FailureIsLoggedNotRaised()
        ' The log already has lines from the start, so the checks below count from this number.
        Dim logged As Integer = lstLog.Items.Count
        ' No device has the code Z9, so selecting its line fails, and so does double-clicking it.
        frm.HSEvent(64, New Object() {64, "Z9", "gone"})
        Assert.Equal(logged + 1, lstLog.Items.Count)
        Assert.Contains(" | velnoZo | Ex: ", LastLine(lstLog))
        Fire(frm.lstChanges, "OnDoubleClick")
        Assert.Equal(logged + 2, lstLog.Items.Count)
        ' The failed double-click leaves the selection on the first location.
        Assert.Equal("Living Room", frm.cboLocations.Text)
    End Sub

    <Fact>
    Public Sub Resizing_KeepsTheWidthAndAMinimumHeightAndFillsTheLists()
        ' The form gets its width of 766 back, and a height of 400 is raised to 588; OnResizeEnd
        ' applies this.
        frm.Size = New Size(900, 400)
        Fire(frm, "OnResizeEnd")
        Assert.Equal(New Size(766, 588), frm.Size)
        frm.Height = 700
        ' 700 is above the minimum of 588, so the form keeps it.
        Fire(frm, "OnResizeEnd")
        Assert.Equal(700, frm.Height)
        ' A list's height is rounded down to whole lines.
        Assert.InRange(frm.lstChanges.Height, 700 - frm.lstChanges.Top - 40 - frm.lstChanges.ItemHeight, 700 - frm.lstChanges.Top - 40)
        ' Both lists get the same height, so switching between them keeps the layout.
        Assert.Equal(frm.lstChanges.Height, lstLog.Height)
    End Sub
End Class
