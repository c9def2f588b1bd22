' Main window that lists live device events and the host's log, and shows details of one chosen
' device. At load it gathers every device and location, registers the form for callbacks and fills
' the location list; choosing a location fills the device list, and choosing a device fills the
' detail panel through UpdateDeviceDisplay. Callbacks enter at HSEvent and are run on the UI
' thread by UpdateDevices, which appends lines subject to ShowIt and FreezeEvents and refreshes
' the panel when the event's code matches CurrentDevice. FilterDevices, FreezeEvents,
' CurrentDevice, AllLocations and HsDevicesList are the state these handlers share.
Imports System.Drawing
Imports Scheduler

Public Class frmMain


    ''' <summary>
    ''' End stops the whole process, not just this form, so nothing keeps running once the window
    ''' closes.
    ''' </summary>
    Private Sub frmMain_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' lstLog is built in code with lstChanges' size and position so the two overlap exactly;
        ' btnListbox swaps which one is visible and the resize handler keeps their heights equal.
        lstLog = New ListBox()

        lstLog.Size = lstChanges.Size
        lstLog.Location = lstChanges.Location
        lstLog.Visible = False
        lstLog.BackColor = SystemColors.Control
        lstLog.HorizontalScrollbar = True
        lstLog.ScrollAlwaysVisible = True
        Me.Controls.Add(lstLog)


        ' Must run before the combo is filled, because it is what adds entries to AllLocations.
        GetAllDevices()
        hsapp.RegisterEventCB(3650, Me)
        Dim s As String

        For Each s In AllLocations
            cboLocations.Items.Add(s)
        Next
        ' Setting index 0 raises cboLocations_SelectedIndexChanged, which fills cboDevices and
        ' selects its first device, which in turn calls UpdateDeviceDisplay; with no locations
        ' this line throws.
        cboLocations.SelectedIndex = 0
        cboFilter.SelectedIndex = 0
        ' Zero is ShowIt's show-everything case, matching the first cboFilter entry.
        FilterDevices = 0
        lblDeviceName.Text = ""
        hs.WriteLog("velnoZo", "Program Started")
    End Sub
    Public Function Version() As String
        Dim aVer As System.Diagnostics.FileVersionInfo
        aVer = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
        Return aVer.FileMajorPart & "." & aVer.FileMinorPart & "." & aVer.FileBuildPart & "." & aVer.FilePrivatePart
    End Function

    ' This procedure receives events from HomeSeer.
    Public Sub HSEvent(ByVal evtype As Integer, ByVal parms As Object)
        ' Invoke runs UpdateDevices on the form's UI thread and waits for it, so list boxes are
        ' only touched from that thread; parms is wrapped in an array so it arrives as the single
        ' argument.
        Me.Invoke(New UpdateDevicesDelegate(AddressOf UpdateDevices), New Object() {parms})
    End Sub

    ''' <summary>
    ''' parms(0) picks the event kind and the other positions are read per kind. s collects the
    ''' device code; a log event leaves it empty, so only device events can refresh the detail panel
    ''' below.
    ''' </summary>
    Public Sub UpdateDevices(ByVal parms As Object)
        Dim s As String = ""
        Dim DeviceCode As String
        Dim tDate As DateTime
        Dim aRef As Integer
        Dim aDevice As Object
        ' Only minutes and seconds, for example "07:42 ", prefix each event line.
        Dim st As String = Format(Now, "mm:ss ")
        Select Case CInt(parms(0))
            Case 2 'Log event
                tDate = parms(1)
                lstLog.Items.Add(Format(tDate, "MM/dd/yy hh:mmt") & " | " & parms(2).ToString & " | " & parms(3).ToString)
                ' Unfrozen, selecting the last item scrolls to the newest line; frozen, lines are
                ' still added but the view stays put.
                If Not FreezeEvents Then
                    lstLog.SelectedIndex = lstLog.Items.Count - 1
                    lstLog.Refresh()
                End If
            Case 64 'Device string change
                s = parms(1).ToString
                If ShowIt(s) Then
                    lstChanges.Items.Add(st & "(" & s & "): New DeviceString=" & parms(2).ToString)
                End If
                If Not FreezeEvents Then
                    lstChanges.SelectedIndex = lstChanges.Items.Count - 1
                    lstChanges.Refresh()
                End If
            Case 512 'Z-Wave value
                aRef = parms(1)
                aDevice = hs.GetDeviceByRef(aRef)
                ' This kind carries a reference, so the code is rebuilt from the device's hc and
                ' dc; the other device kinds join parms(2) then parms(1), so "A" and "1" give
                ' "A1".
                s = aDevice.hc & aDevice.dc
                If ShowIt(s) Then
                    lstChanges.Items.Add(st & "(" & s & "): Z-Wave New Value=" & parms(2).ToString)
                End If
                If Not FreezeEvents Then
                    lstChanges.SelectedIndex = lstChanges.Items.Count - 1
                    lstChanges.Refresh()
                End If

            Case 1024 'Value change
                s = parms(2).ToString & parms(1).ToString
                If ShowIt(s) Then
                    ' The new value comes from parms(3) and the old one from parms(4), printed old
                    ' first.
                    lstChanges.Items.Add(st & "(" & s & "): Old Value=" & parms(4).ToString & "  New Value=" & parms(3).ToString)
                End If
                If Not FreezeEvents Then
                    lstChanges.SelectedIndex = lstChanges.Items.Count - 1
                    lstChanges.Refresh()
                End If

            Case 2048 'Status change
                s = parms(2).ToString & parms(1).ToString
                If ShowIt(s) Then
                    lstChanges.Items.Add(st & "(" & s & "): Status Changed, Command=" & parms(3).ToString & _
                                         "  Ex=" & parms(4).ToString & _
                                         "  Ex2=" & parms(5).ToString)
                End If
                If Not FreezeEvents Then
                    lstChanges.SelectedIndex = lstChanges.Items.Count - 1
                    lstChanges.Refresh()
                End If
        End Select

        'Check if we should update device display 
        If s.Length > 0 Then
            ' CurrentDevice holds the "location name" text, so its code is looked up and compared
            ' ignoring case and outer spaces.
            DeviceCode = hs.GetDeviceCode(CurrentDevice)
            If s.Trim.ToUpper = DeviceCode.Trim.ToUpper Then UpdateDeviceDisplay()
        End If
    End Sub

    ''' <summary>
    ''' FilterDevices follows cboFilter's index: 0 shows all, 1 keeps devices in the location named
    ''' in cboLocations, 2 keeps devices of the type shown in lblDeviceType, and 3 keeps only the
    ''' code shown in lblDeviceCode. Any other value reaches End Function with no Return, so the
    ''' result is False.
    ''' </summary>
    Private Function ShowIt(ByVal code As String) As Boolean


        Select Case FilterDevices
            Case 0
                Return True
            Case 1
                Return (cboLocations.Text.ToUpper.Trim = hs.GetDeviceByRef(hs.GetDeviceRef(code)).location.Trim.ToUpper)
            Case 2
                Return (lblDeviceType.Text.ToUpper.Trim = hs.GetDeviceByRef(hs.GetDeviceRef(code)).dev_type_string.Trim.ToUpper)
            Case 3
                Return (lblDeviceCode.Text.ToUpper.Trim = code.ToUpper.Trim)
            Case Else

        End Select

    End Function

    ''' <summary>
    ''' Enumerates every device while a progress form shows each one. If the device count changes
    ''' mid-pass, the inner loop exits and the outer loop starts again with a fresh enumerator and
    ''' an emptied HsDevicesList.
    ''' </summary>
    Private Sub GetAllDevices()
        Dim Location As String
        Dim device As HsDevice
        Dim dv As Object
        Dim isNewLocation As Boolean
        Dim i As Integer
        Dim aFrm As New frmGetAllDevices
        aFrm.Show()
        Dim DEnum As Object
        Do
            DEnum = hs.GetDeviceEnumerator
            HsDevicesList.Clear()
            Do While Not DEnum.Finished
                If DEnum.CountChanged Then Exit Do

                dv = DEnum.GetNext
                Location = dv.location
                isNewLocation = True
                ' AllLocations is not cleared on a restart, so this linear search is what keeps
                ' each location listed once.
                For i = 0 To AllLocations.Count - 1
                    If AllLocations(i) = Location Then
                        isNewLocation = False
                        Exit For
                    End If

                Next i
                If isNewLocation Then AllLocations.Add(Location)
                ' The stored code is hc and dc each trimmed, then joined.
                device = New HsDevice((dv.hc.Trim & dv.dc.Trim), dv.location, dv.Name)

                HsDevicesList.Add(device)
                aFrm.lblLocation.Text = device.DeviceLocation
                aFrm.lblName.Text = device.DeviceName
                aFrm.Refresh()
            Loop
        Loop While DEnum.CountChanged
        aFrm.Close()
    End Sub


    ''' <summary>
    ''' Lists only the names whose location equals the selected text; selecting index 0 then raises
    ''' cboDevices_SelectedIndexChanged and so refreshes the panel.
    ''' </summary>
    Private Sub cboLocations_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLocations.SelectedIndexChanged
        Dim dev As HsDevice
        cboDevices.Items.Clear()
        For Each dev In HsDevicesList
            If dev.DeviceLocation = cboLocations.Items(cboLocations.SelectedIndex).ToString Then cboDevices.Items.Add(dev.DeviceName)
        Next dev
        cboDevices.SelectedIndex = 0
    End Sub

    Private Sub cboDevices_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDevices.SelectedIndexChanged
        UpdateDeviceDisplay()

    End Sub
    Friend Sub UpdateDeviceDisplay()
        ' The device is found by the combined "location name" text, for example "Kitchen Lamp",
        ' which is also what UpdateDevices compares against.
        CurrentDevice = (cboLocations.Items(cboLocations.SelectedIndex).ToString & " " & cboDevices.Items(cboDevices.SelectedIndex).ToString)
        ' Indexed by the status number: 2 to 5 have labels, 17 is "Unknown" and the rest are
        ' blank; a status above 17 or below 0 would be outside the array.
        Dim arStatus() As String = {"0", "1", "On", "Off", "Dim", "Dim", "", "", "", "", _
                                    "", "", "", "", "", "", "", "Unknown"}

        Dim aRef As Integer = hs.GetDeviceRefByName(CurrentDevice)
        lblReference.Text = aRef.ToString
        Dim aDevice As Object = hs.GetDeviceByRef(aRef)
        Dim aDeviceCode As String = aDevice.hc & aDevice.dc
        lblDeviceCode.Text = aDeviceCode

        lblStatus.Text = hs.DeviceStatus(lblDeviceCode.Text).ToString & " (" & (arStatus(hs.DeviceStatus(lblDeviceCode.Text))) & ")"

        lblDeviceType.Text = aDevice.dev_type_string
        txtDeviceString.Text = hs.DeviceStringByName(CurrentDevice)
        lblValue.Text = hs.DeviceValue(lblDeviceCode.Text).ToString
        lstValues.Items.Clear()
        ' Entries are separated by Chr(1) and each splits on Chr(2) into a name and a value;
        ' entries without exactly two parts are skipped. With "Off" Chr(2) "0" Chr(1) "On" Chr(2)
        ' "100" and value 100, the list shows "100: On" and lblValue becomes "100 (On)".
        Dim sValues As String = aDevice.values
        If sValues.Length > 0 Then
            Dim values() As String = sValues.Split(Chr(1))
            Dim svalue() As String
            For Each x As String In values
                svalue = x.Split(Chr(2))
                If svalue.Length = 2 Then
                    lstValues.Items.Add(svalue(1) & ": " & svalue(0))
                    If svalue(1).Trim = lblValue.Text.Trim Then lblValue.Text = lblValue.Text & " (" & svalue(0) & ")"
                End If

            Next
        End If
        ' The list is hidden when no pair was added.
        If lstValues.Items.Count > 0 Then lstValues.Visible = True Else lstValues.Visible = False
        If aDevice.can_dim Then Dimable.Text = "TRUE" Else Dimable.Text = "FALSE"

        ' Each flag bit from &H1 to &H20000 has its own label, drawn bold when the bit is set and
        ' regular otherwise.
        Dim misc As Long = aDevice.misc

        ' Pads to five hex digits, as the labels below are named, and keeps every digit beyond.
        ' &H5 shows as 0x00005, &H1010 as 0x01010 and &H123456 as 0x123456.
        lblMisc.Text = "0x" & Hex(misc).PadLeft(5, "0"c)
        ' Static, so both fonts are made once, from PresetDim's font at the first call, and shared
        ' by every label on later calls.
        Static BoldFont As Font = New Font(PresetDim.Font, FontStyle.Bold)
        Static RegularFont As Font = New Font(PresetDim.Font, FontStyle.Regular)

        ' The masked result is nonzero when the bit is set, which If treats as True.
        If (misc And &H1) Then
            PresetDim.Font = BoldFont
        Else
            PresetDim.Font = RegularFont
        End If

        If (misc And &H2) Then
            ExtendedDim.Font = BoldFont
        Else
            ExtendedDim.Font = RegularFont
        End If

        If (misc And &H4) Then
            lbl004.Font = BoldFont
        Else
            lbl004.Font = RegularFont
        End If

        If (misc And &H8) Then
            lbl008.Font = BoldFont
        Else
            lbl008.Font = RegularFont
        End If

        If (misc And &H10) Then
            StatusOnly.Font = BoldFont
        Else
            StatusOnly.Font = RegularFont
        End If

        If (misc And &H20) Then
            lbl00020.Font = BoldFont
        Else
            lbl00020.Font = RegularFont
        End If

        If (misc And &H40) Then
            Thermostat.Font = BoldFont
        Else
            Thermostat.Font = RegularFont
        End If

        If (misc And &H80) Then
            lbl00080.Font = BoldFont
        Else
            lbl00080.Font = RegularFont
        End If

        If (misc And &H100) Then
            ValueNamesSelectable.Font = BoldFont
        Else
            ValueNamesSelectable.Font = RegularFont
        End If

        If (misc And &H200) Then
            lbl00200.Font = BoldFont
        Else
            lbl00200.Font = RegularFont
        End If

        If (misc And &H400) Then
            lbl00400.Font = BoldFont
        Else
            lbl00400.Font = RegularFont
        End If

        If (misc And &H800) Then
            ComposePresetDim.Font = BoldFont
        Else
            ComposePresetDim.Font = RegularFont
        End If

        If (misc And &H1000) Then
            lbl01000.Font = BoldFont
        Else
            lbl01000.Font = RegularFont
        End If


        If (misc And &H2000) Then
            OtherDirectLevelDimming.Font = BoldFont
        Else
            OtherDirectLevelDimming.Font = RegularFont
        End If

        If (misc And &H4000) Then
            StatusChangeCausesSetio.Font = BoldFont
        Else
            StatusChangeCausesSetio.Font = RegularFont
        End If

        ' The L makes this mask a Long like misc; a bare &H8000 is the same positive 32768.
        If (misc And &H8000L) Then
            ValueChangeCausesSetio.Font = BoldFont
        Else
            ValueChangeCausesSetio.Font = RegularFont
        End If

        If (misc And &H10000) Then
            lbl10000.Font = BoldFont
        Else
            lbl10000.Font = RegularFont
        End If

        If (misc And &H20000) Then
            lbl20000.Font = BoldFont
        Else
            lbl20000.Font = RegularFont
        End If

        ' DeviceTime is shown with thousands separators, so 1234 becomes "1,234 mins.".
        lblLastChange.Text = Format(hs.DeviceLastChange(aDeviceCode), "MM/dd/yy hh:mmt") & _
                            " (" & Format(hs.DeviceTime(aDeviceCode), "#,0") & " mins.)"

        ' Cleared and rebuilt on each refresh so entries never pile up.
        lstSystem.Items.Clear()
        lstSystem.Items.Add("Edition: " & hs.Edition)
        lstSystem.Items.Add("Version: " & hs.version)
        lstSystem.Items.Add("Interface Version: " & hs.InterfaceVersion)
        lstSystem.Items.Add("Memory Used: " & hs.HSMemoryUsed)
        lstSystem.Items.Add("HS Uptime: " & hs.SystemUpTime)
        lstSystem.Items.Add("velnoZo Version " & Version)

        ' One line per returned control, showing its Label.
        Dim aCollection As Collection = hs.CAPIGetControl(aRef)
        lstCAPI.Items.Clear()
        For Each m As Object In aCollection
            lstCAPI.Items.Add(m.Label)
        Next
    End Sub
      
    ''' <summary>
    ''' Selecting the location first rebuilds cboDevices for it; only then can the device name be
    ''' found and selected, which refreshes the panel for that device.
    ''' </summary>
    Private Sub lstChanges_DoubleClick(sender As Object, e As EventArgs) Handles lstChanges.DoubleClick
        Try
            Dim tLB As ListBox = DirectCast(sender, ListBox)
            ' Lines from UpdateDevices look like "mm:ss (code): ...", so the code is the text
            ' between the first "(" and the next ")". Starting that search at openParen + 2 takes at
            ' least one character: "32:07 (A1): Old Value=5" gives A1. Any failure, such as no
            ' selection, is logged rather than raised.
            Dim s As String = tLB.Items(tLB.SelectedIndex)
            Dim openParen As Integer = s.IndexOf("(")
            Dim closeParen As Integer = s.IndexOf(")", openParen + 2)
            Dim code As String = s.Substring(openParen + 1, closeParen - openParen - 1)
            Dim aRef As Integer = hs.GetDeviceRef(code)
            Dim dev As Object = hs.GetDeviceByRef(aRef)

            'Update Device
            cboLocations.SelectedIndex = cboLocations.Items.IndexOf(dev.location)
            cboDevices.SelectedIndex = cboDevices.Items.IndexOf(dev.Name)
        Catch ex As Exception
            hs.WriteLog("velnoZo", "Ex: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' The button caption is the state: text containing "Log" means the event list is showing, and
    ''' the caption is flipped to match the new view.
    ''' </summary>
    Private Sub btnListbox_Click(sender As Object, e As EventArgs) Handles btnListbox.Click
        ' The filter combo is hidden with the log because ShowIt only applies to event lines.
        If btnListbox.Text.Contains("Log") Then
            btnListbox.Text = "Show Events"
            lblListBox.Text = "HomeSeer Log:"
            lstChanges.Visible = False
            lstLog.Visible = True
            cboFilter.Visible = False
            lblFilter.Visible = False
        Else
            btnListbox.Text = "Show Log"
            lblListBox.Text = "Events:"
            lstChanges.Visible = True
            lstLog.Visible = False
            cboFilter.Visible = True
            lblFilter.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The caption doubles as the flag's state; UpdateDevices reads FreezeEvents before scrolling
    ''' either list.
    ''' </summary>
    Private Sub btnFreeze_Click(sender As Object, e As EventArgs) Handles btnFreeze.Click
        If btnFreeze.Text = "Freeze" Then
            btnFreeze.Text = "Scroll"
            FreezeEvents = True
        Else
            btnFreeze.Text = "Freeze"
            FreezeEvents = False
        End If
    End Sub

    Private Sub cboFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFilter.SelectedIndexChanged
        ' The new filter only affects lines added from now on; lines already listed stay.
        FilterDevices = cboFilter.SelectedIndex
    End Sub

    ''' <summary>
    ''' Uses the same "(code)" parsing as the double-click handler but only names the device,
    ''' without changing the panel. Auto-selection in UpdateDevices also raises this, so the label
    ''' follows the newest event unless frozen.
    ''' </summary>
    Private Sub lstChanges_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstChanges.SelectedIndexChanged
        Try
            Dim tLB As ListBox = DirectCast(sender, ListBox)
            Dim s As String = tLB.Items(tLB.SelectedIndex)
            Dim openParen As Integer = s.IndexOf("(")
            Dim closeParen As Integer = s.IndexOf(")", openParen + 2)
            Dim code As String = s.Substring(openParen + 1, closeParen - openParen - 1)
            Dim aRef As Integer = hs.GetDeviceRef(code)
            Dim dev As Object = hs.GetDeviceByRef(aRef)
            lblDeviceName.Text = dev.location & " " & dev.Name
        Catch ex As Exception
            hs.WriteLog("velnoZo", "Ex: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Width is pinned to 766 and height kept at least 588, with a beep when either is corrected;
    ''' the lists then stretch to 40 pixels above the form's bottom edge.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        If Not Me.Width = 766 Then
            Me.Width = 766
            Beep()
        End If
        If Not Me.Height >= 588 Then
            Me.Height = 588
            Beep()
        End If
        lstChanges.Height = Me.Height - lstChanges.Top - 40
        lstLog.Height = lstChanges.Height

    End Sub
End Class
