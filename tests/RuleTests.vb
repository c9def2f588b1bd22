' The rules that the device details rest on.
Public Class RuleTests
    Inherits StartedProgram

    <Theory>
    <InlineData(&H5, "0x00005", "PresetDim lbl004")>
    <InlineData(&H1010, "0x01010", "StatusOnly lbl01000")>
    <InlineData(&H123456, "0x123456", "ExtendedDim lbl004 StatusOnly Thermostat lbl00400 lbl01000 OtherDirectLevelDimming lbl20000")>
    <InlineData(&H8000, "0x08000", "ValueChangeCausesSetio")>
    Public Sub Misc_ShowsItsHexAndBoldsTheLabelOfEachSetBit(ByVal misc As Integer, ByVal text As String, ByVal bold As String)
        ' This changes misc on the server's device object for reference 101 without an event, so
        ' UpdateDeviceDisplay is called to redraw.
        hs.GetDeviceByRef(101).misc = misc
        frm.UpdateDeviceDisplay()
        Assert.Equal(text, frm.lblMisc.Text)
        ' The names are sorted on both sides, so the order of the labels in pnlMisc does not
        ' matter.
        Assert.Equal(bold.Split(" "c).OrderBy(Function(n) n),
                     frm.pnlMisc.Controls.OfType(Of Label).Where(Function(l) l.Font.Bold).Select(Function(l) l.Name).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub ValueNames_AreListedAndNameTheValueAndMalformedEntriesAreSkipped()
        ' At the start, A1 has no value names, so the list is hidden.
        Assert.False(frm.lstValues.Visible)
        ' "Broken" has no Chr(2), and "Twice" has two, so neither is a well-formed entry and both
        ' are skipped.
        hs.GetDeviceByRef(101).values = "Off" & Chr(2) & "0" & Chr(1) & "Broken" & Chr(1) &
                                        "Twice" & Chr(2) & "1" & Chr(2) & "2" & Chr(1) & "On" & Chr(2) & "40"
        ' The value event redraws the device on screen, which picks up the new names.
        hs.Apply("value A1 0")
        Assert.Equal({"0: Off", "40: On"}, Items(frm.lstValues))
        Assert.Equal("0 (Off)", frm.lblValue.Text)
        Assert.True(frm.lstValues.Visible)
    End Sub

    <Fact>
    Public Sub Status_IsShownWithItsName()
        For Each shown As String In {"2 (On)", "3 (Off)", "4 (Dim)", "5 (Dim)", "17 (Unknown)"}
            ' The status number is the text before the first space, so "17 (Unknown)" sends 17.
            hs.Apply("status A1 " & shown.Split(" "c)(0))
            Assert.Equal(shown, frm.lblStatus.Text)
        Next
    End Sub
End Class
