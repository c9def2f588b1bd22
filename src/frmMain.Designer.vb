<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cboLocations = New System.Windows.Forms.ComboBox
        Me.cboDevices = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblValue = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDeviceCode = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDeviceString = New System.Windows.Forms.TextBox
        Me.lstValues = New System.Windows.Forms.ListBox
        Me.lblListBox = New System.Windows.Forms.Label
        Me.lstChanges = New System.Windows.Forms.ListBox
        Me.StatusOnly = New System.Windows.Forms.Label
        Me.Dimable = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblDeviceType = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblReference = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.pnlMisc = New System.Windows.Forms.Panel
        Me.lbl20000 = New System.Windows.Forms.Label
        Me.lbl10000 = New System.Windows.Forms.Label
        Me.ValueChangeCausesSetio = New System.Windows.Forms.Label
        Me.StatusChangeCausesSetio = New System.Windows.Forms.Label
        Me.OtherDirectLevelDimming = New System.Windows.Forms.Label
        Me.lbl01000 = New System.Windows.Forms.Label
        Me.ComposePresetDim = New System.Windows.Forms.Label
        Me.lbl00400 = New System.Windows.Forms.Label
        Me.lbl00200 = New System.Windows.Forms.Label
        Me.ValueNamesSelectable = New System.Windows.Forms.Label
        Me.lbl00080 = New System.Windows.Forms.Label
        Me.Thermostat = New System.Windows.Forms.Label
        Me.lbl00020 = New System.Windows.Forms.Label
        Me.lbl008 = New System.Windows.Forms.Label
        Me.lbl004 = New System.Windows.Forms.Label
        Me.ExtendedDim = New System.Windows.Forms.Label
        Me.PresetDim = New System.Windows.Forms.Label
        Me.lblMisc = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblLastChange = New System.Windows.Forms.Label
        Me.lstSystem = New System.Windows.Forms.ListBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnListbox = New System.Windows.Forms.Button
        Me.btnFreeze = New System.Windows.Forms.Button
        Me.lstCAPI = New System.Windows.Forms.ListBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblFilter = New System.Windows.Forms.Label
        Me.cboFilter = New System.Windows.Forms.ComboBox
        Me.lblDeviceName = New System.Windows.Forms.Label
        Me.pnlMisc.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboLocations
        '
        Me.cboLocations.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cboLocations.FormattingEnabled = True
        Me.cboLocations.Location = New System.Drawing.Point(21, 27)
        Me.cboLocations.Name = "cboLocations"
        Me.cboLocations.Size = New System.Drawing.Size(198, 21)
        Me.cboLocations.TabIndex = 0
        '
        'cboDevices
        '
        Me.cboDevices.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cboDevices.FormattingEnabled = True
        Me.cboDevices.Location = New System.Drawing.Point(236, 25)
        Me.cboDevices.Name = "cboDevices"
        Me.cboDevices.Size = New System.Drawing.Size(167, 21)
        Me.cboDevices.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(125, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Status:"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblStatus.Location = New System.Drawing.Point(164, 86)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(47, 13)
        Me.lblStatus.TabIndex = 5
        Me.lblStatus.Text = "lblStatus"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(395, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Value:"
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblValue.Location = New System.Drawing.Point(429, 109)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(44, 13)
        Me.lblValue.TabIndex = 7
        Me.lblValue.Text = "lblValue"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(18, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Device Code:"
        '
        'lblDeviceCode
        '
        Me.lblDeviceCode.AutoSize = True
        Me.lblDeviceCode.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblDeviceCode.Location = New System.Drawing.Point(87, 63)
        Me.lblDeviceCode.Name = "lblDeviceCode"
        Me.lblDeviceCode.Size = New System.Drawing.Size(25, 13)
        Me.lblDeviceCode.TabIndex = 9
        Me.lblDeviceCode.Text = "abc"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(125, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Device Type:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 279)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Device String:"
        '
        'txtDeviceString
        '
        Me.txtDeviceString.BackColor = System.Drawing.SystemColors.Control
        Me.txtDeviceString.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeviceString.ForeColor = System.Drawing.Color.DodgerBlue
        Me.txtDeviceString.Location = New System.Drawing.Point(22, 294)
        Me.txtDeviceString.Multiline = True
        Me.txtDeviceString.Name = "txtDeviceString"
        Me.txtDeviceString.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDeviceString.Size = New System.Drawing.Size(708, 68)
        Me.txtDeviceString.TabIndex = 13
        '
        'lstValues
        '
        Me.lstValues.BackColor = System.Drawing.SystemColors.Control
        Me.lstValues.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lstValues.FormattingEnabled = True
        Me.lstValues.HorizontalScrollbar = True
        Me.lstValues.Location = New System.Drawing.Point(398, 124)
        Me.lstValues.Name = "lstValues"
        Me.lstValues.Size = New System.Drawing.Size(180, 147)
        Me.lstValues.TabIndex = 15
        '
        'lblListBox
        '
        Me.lblListBox.AutoSize = True
        Me.lblListBox.Location = New System.Drawing.Point(20, 391)
        Me.lblListBox.Name = "lblListBox"
        Me.lblListBox.Size = New System.Drawing.Size(85, 13)
        Me.lblListBox.TabIndex = 16
        Me.lblListBox.Text = "Status Changes:"
        '
        'lstChanges
        '
        Me.lstChanges.BackColor = System.Drawing.SystemColors.Control
        Me.lstChanges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstChanges.FormattingEnabled = True
        Me.lstChanges.HorizontalScrollbar = True
        Me.lstChanges.Location = New System.Drawing.Point(21, 406)
        Me.lstChanges.Name = "lstChanges"
        Me.lstChanges.ScrollAlwaysVisible = True
        Me.lstChanges.Size = New System.Drawing.Size(709, 134)
        Me.lstChanges.TabIndex = 17
        '
        'StatusOnly
        '
        Me.StatusOnly.AutoSize = True
        Me.StatusOnly.Location = New System.Drawing.Point(9, 62)
        Me.StatusOnly.Name = "StatusOnly"
        Me.StatusOnly.Size = New System.Drawing.Size(91, 13)
        Me.StatusOnly.TabIndex = 21
        Me.StatusOnly.Text = "00010 StatusOnly"
        '
        'Dimable
        '
        Me.Dimable.AutoSize = True
        Me.Dimable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dimable.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Dimable.Location = New System.Drawing.Point(308, 86)
        Me.Dimable.Name = "Dimable"
        Me.Dimable.Size = New System.Drawing.Size(29, 13)
        Me.Dimable.TabIndex = 29
        Me.Dimable.Text = "True"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 109)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Misc Field:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Location:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(233, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Name:"
        '
        'lblDeviceType
        '
        Me.lblDeviceType.AutoSize = True
        Me.lblDeviceType.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblDeviceType.Location = New System.Drawing.Point(194, 63)
        Me.lblDeviceType.Name = "lblDeviceType"
        Me.lblDeviceType.Size = New System.Drawing.Size(75, 13)
        Me.lblDeviceType.TabIndex = 11
        Me.lblDeviceType.Text = "lblDeviceType"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Reference #:"
        '
        'lblReference
        '
        Me.lblReference.AutoSize = True
        Me.lblReference.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblReference.Location = New System.Drawing.Point(87, 86)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(32, 13)
        Me.lblReference.TabIndex = 34
        Me.lblReference.Text = "xxxxx"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(260, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Dimable:"
        '
        'pnlMisc
        '
        Me.pnlMisc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMisc.Controls.Add(Me.lbl20000)
        Me.pnlMisc.Controls.Add(Me.lbl10000)
        Me.pnlMisc.Controls.Add(Me.ValueChangeCausesSetio)
        Me.pnlMisc.Controls.Add(Me.StatusChangeCausesSetio)
        Me.pnlMisc.Controls.Add(Me.OtherDirectLevelDimming)
        Me.pnlMisc.Controls.Add(Me.lbl01000)
        Me.pnlMisc.Controls.Add(Me.ComposePresetDim)
        Me.pnlMisc.Controls.Add(Me.lbl00400)
        Me.pnlMisc.Controls.Add(Me.lbl00200)
        Me.pnlMisc.Controls.Add(Me.ValueNamesSelectable)
        Me.pnlMisc.Controls.Add(Me.lbl00080)
        Me.pnlMisc.Controls.Add(Me.Thermostat)
        Me.pnlMisc.Controls.Add(Me.lbl00020)
        Me.pnlMisc.Controls.Add(Me.lbl008)
        Me.pnlMisc.Controls.Add(Me.lbl004)
        Me.pnlMisc.Controls.Add(Me.ExtendedDim)
        Me.pnlMisc.Controls.Add(Me.PresetDim)
        Me.pnlMisc.Controls.Add(Me.StatusOnly)
        Me.pnlMisc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.pnlMisc.Location = New System.Drawing.Point(21, 123)
        Me.pnlMisc.Name = "pnlMisc"
        Me.pnlMisc.Size = New System.Drawing.Size(371, 148)
        Me.pnlMisc.TabIndex = 36
        '
        'lbl20000
        '
        Me.lbl20000.AutoSize = True
        Me.lbl20000.Location = New System.Drawing.Point(155, 118)
        Me.lbl20000.Name = "lbl20000"
        Me.lbl20000.Size = New System.Drawing.Size(139, 13)
        Me.lbl20000.TabIndex = 36
        Me.lbl20000.Text = "20000 No Trigger/Condition"
        '
        'lbl10000
        '
        Me.lbl10000.AutoSize = True
        Me.lbl10000.Location = New System.Drawing.Point(155, 104)
        Me.lbl10000.Name = "lbl10000"
        Me.lbl10000.Size = New System.Drawing.Size(97, 13)
        Me.lbl10000.TabIndex = 35
        Me.lbl10000.Text = "10000 On/Off Only"
        '
        'ValueChangeCausesSetio
        '
        Me.ValueChangeCausesSetio.AutoSize = True
        Me.ValueChangeCausesSetio.Location = New System.Drawing.Point(155, 90)
        Me.ValueChangeCausesSetio.Name = "ValueChangeCausesSetio"
        Me.ValueChangeCausesSetio.Size = New System.Drawing.Size(172, 13)
        Me.ValueChangeCausesSetio.TabIndex = 34
        Me.ValueChangeCausesSetio.Text = "08000 Value Change Causes Setio"
        '
        'StatusChangeCausesSetio
        '
        Me.StatusChangeCausesSetio.AutoSize = True
        Me.StatusChangeCausesSetio.Location = New System.Drawing.Point(155, 76)
        Me.StatusChangeCausesSetio.Name = "StatusChangeCausesSetio"
        Me.StatusChangeCausesSetio.Size = New System.Drawing.Size(175, 13)
        Me.StatusChangeCausesSetio.TabIndex = 33
        Me.StatusChangeCausesSetio.Text = "04000 Status Change Causes Setio"
        '
        'OtherDirectLevelDimming
        '
        Me.OtherDirectLevelDimming.AutoSize = True
        Me.OtherDirectLevelDimming.Location = New System.Drawing.Point(155, 62)
        Me.OtherDirectLevelDimming.Name = "OtherDirectLevelDimming"
        Me.OtherDirectLevelDimming.Size = New System.Drawing.Size(140, 13)
        Me.OtherDirectLevelDimming.TabIndex = 32
        Me.OtherDirectLevelDimming.Text = "02000 Other Direct Dimming"
        '
        'lbl01000
        '
        Me.lbl01000.AutoSize = True
        Me.lbl01000.Location = New System.Drawing.Point(155, 48)
        Me.lbl01000.Name = "lbl01000"
        Me.lbl01000.Size = New System.Drawing.Size(79, 13)
        Me.lbl01000.TabIndex = 31
        Me.lbl01000.Text = "01000 Z-Wave"
        '
        'ComposePresetDim
        '
        Me.ComposePresetDim.AutoSize = True
        Me.ComposePresetDim.Location = New System.Drawing.Point(155, 34)
        Me.ComposePresetDim.Name = "ComposePresetDim"
        Me.ComposePresetDim.Size = New System.Drawing.Size(138, 13)
        Me.ComposePresetDim.TabIndex = 30
        Me.ComposePresetDim.Text = "00800 Compose Preset Dim"
        '
        'lbl00400
        '
        Me.lbl00400.AutoSize = True
        Me.lbl00400.Location = New System.Drawing.Point(155, 20)
        Me.lbl00400.Name = "lbl00400"
        Me.lbl00400.Size = New System.Drawing.Size(105, 13)
        Me.lbl00400.TabIndex = 29
        Me.lbl00400.Text = "00400 Confirm Voice"
        '
        'lbl00200
        '
        Me.lbl00200.AutoSize = True
        Me.lbl00200.Location = New System.Drawing.Point(155, 6)
        Me.lbl00200.Name = "lbl00200"
        Me.lbl00200.Size = New System.Drawing.Size(122, 13)
        Me.lbl00200.TabIndex = 28
        Me.lbl00200.Text = "00200 Voice Commands"
        '
        'ValueNamesSelectable
        '
        Me.ValueNamesSelectable.AutoSize = True
        Me.ValueNamesSelectable.Location = New System.Drawing.Point(9, 118)
        Me.ValueNamesSelectable.Name = "ValueNamesSelectable"
        Me.ValueNamesSelectable.Size = New System.Drawing.Size(125, 13)
        Me.ValueNamesSelectable.TabIndex = 27
        Me.ValueNamesSelectable.Text = "00100 Selectable Values"
        '
        'lbl00080
        '
        Me.lbl00080.AutoSize = True
        Me.lbl00080.Location = New System.Drawing.Point(9, 104)
        Me.lbl00080.Name = "lbl00080"
        Me.lbl00080.Size = New System.Drawing.Size(89, 13)
        Me.lbl00080.TabIndex = 26
        Me.lbl00080.Text = "00080 Power Fail"
        '
        'Thermostat
        '
        Me.Thermostat.AutoSize = True
        Me.Thermostat.Location = New System.Drawing.Point(9, 90)
        Me.Thermostat.Name = "Thermostat"
        Me.Thermostat.Size = New System.Drawing.Size(93, 13)
        Me.Thermostat.TabIndex = 25
        Me.Thermostat.Text = "00040 Thermostat"
        '
        'lbl00020
        '
        Me.lbl00020.AutoSize = True
        Me.lbl00020.Location = New System.Drawing.Point(9, 76)
        Me.lbl00020.Name = "lbl00020"
        Me.lbl00020.Size = New System.Drawing.Size(74, 13)
        Me.lbl00020.TabIndex = 24
        Me.lbl00020.Text = "00020 Hidden"
        '
        'lbl008
        '
        Me.lbl008.AutoSize = True
        Me.lbl008.Location = New System.Drawing.Point(9, 48)
        Me.lbl008.Name = "lbl008"
        Me.lbl008.Size = New System.Drawing.Size(95, 13)
        Me.lbl008.TabIndex = 23
        Me.lbl008.Text = "00008 No Logging"
        '
        'lbl004
        '
        Me.lbl004.AutoSize = True
        Me.lbl004.Location = New System.Drawing.Point(9, 34)
        Me.lbl004.Name = "lbl004"
        Me.lbl004.Size = New System.Drawing.Size(87, 13)
        Me.lbl004.TabIndex = 22
        Me.lbl004.Text = "00004 SmartLinc"
        '
        'ExtendedDim
        '
        Me.ExtendedDim.AutoSize = True
        Me.ExtendedDim.Location = New System.Drawing.Point(9, 20)
        Me.ExtendedDim.Name = "ExtendedDim"
        Me.ExtendedDim.Size = New System.Drawing.Size(106, 13)
        Me.ExtendedDim.TabIndex = 21
        Me.ExtendedDim.Text = "00002 Extended Dim"
        '
        'PresetDim
        '
        Me.PresetDim.AutoSize = True
        Me.PresetDim.Location = New System.Drawing.Point(9, 6)
        Me.PresetDim.Name = "PresetDim"
        Me.PresetDim.Size = New System.Drawing.Size(91, 13)
        Me.PresetDim.TabIndex = 20
        Me.PresetDim.Text = "00001 Preset Dim"
        '
        'lblMisc
        '
        Me.lblMisc.AutoSize = True
        Me.lblMisc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblMisc.Location = New System.Drawing.Point(75, 109)
        Me.lblMisc.Name = "lblMisc"
        Me.lblMisc.Size = New System.Drawing.Size(45, 13)
        Me.lblMisc.TabIndex = 37
        Me.lblMisc.Text = "Label12"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(357, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Last Change:"
        '
        'lblLastChange
        '
        Me.lblLastChange.AutoSize = True
        Me.lblLastChange.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblLastChange.Location = New System.Drawing.Point(423, 86)
        Me.lblLastChange.Name = "lblLastChange"
        Me.lblLastChange.Size = New System.Drawing.Size(45, 13)
        Me.lblLastChange.TabIndex = 39
        Me.lblLastChange.Text = "Label13"
        '
        'lstSystem
        '
        Me.lstSystem.AllowDrop = True
        Me.lstSystem.BackColor = System.Drawing.SystemColors.Control
        Me.lstSystem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSystem.FormattingEnabled = True
        Me.lstSystem.Location = New System.Drawing.Point(409, 25)
        Me.lstSystem.Name = "lstSystem"
        Me.lstSystem.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstSystem.Size = New System.Drawing.Size(321, 41)
        Me.lstSystem.TabIndex = 40
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(406, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 13)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "System Information:"
        '
        'btnListbox
        '
        Me.btnListbox.Location = New System.Drawing.Point(432, 379)
        Me.btnListbox.Name = "btnListbox"
        Me.btnListbox.Size = New System.Drawing.Size(108, 23)
        Me.btnListbox.TabIndex = 43
        Me.btnListbox.Text = "Show Log"
        Me.btnListbox.UseVisualStyleBackColor = True
        '
        'btnFreeze
        '
        Me.btnFreeze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFreeze.Location = New System.Drawing.Point(655, 380)
        Me.btnFreeze.Name = "btnFreeze"
        Me.btnFreeze.Size = New System.Drawing.Size(75, 21)
        Me.btnFreeze.TabIndex = 48
        Me.btnFreeze.Text = "Freeze"
        Me.btnFreeze.UseVisualStyleBackColor = True
        '
        'lstCAPI
        '
        Me.lstCAPI.BackColor = System.Drawing.SystemColors.Control
        Me.lstCAPI.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lstCAPI.FormattingEnabled = True
        Me.lstCAPI.HorizontalScrollbar = True
        Me.lstCAPI.Location = New System.Drawing.Point(584, 124)
        Me.lstCAPI.Name = "lstCAPI"
        Me.lstCAPI.Size = New System.Drawing.Size(146, 147)
        Me.lstCAPI.TabIndex = 50
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(581, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "CAPI Actions:"
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Location = New System.Drawing.Point(167, 389)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(37, 13)
        Me.lblFilter.TabIndex = 52
        Me.lblFilter.Text = "Show:"
        '
        'cboFilter
        '
        Me.cboFilter.AllowDrop = True
        Me.cboFilter.FormattingEnabled = True
        Me.cboFilter.ItemHeight = 13
        Me.cboFilter.Items.AddRange(New Object() {"All Devices", "Selected Location", "Selected Device Type", "Selected Device"})
        Me.cboFilter.Location = New System.Drawing.Point(211, 385)
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.Size = New System.Drawing.Size(141, 21)
        Me.cboFilter.TabIndex = 53
        '
        'lblDeviceName
        '
        Me.lblDeviceName.AutoSize = True
        Me.lblDeviceName.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblDeviceName.Location = New System.Drawing.Point(21, 370)
        Me.lblDeviceName.Name = "lblDeviceName"
        Me.lblDeviceName.Size = New System.Drawing.Size(79, 13)
        Me.lblDeviceName.TabIndex = 54
        Me.lblDeviceName.Text = "lblDeviceName"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 550)
        Me.Controls.Add(Me.lblDeviceName)
        Me.Controls.Add(Me.cboFilter)
        Me.Controls.Add(Me.lblFilter)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lstCAPI)
        Me.Controls.Add(Me.btnFreeze)
        Me.Controls.Add(Me.btnListbox)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lstSystem)
        Me.Controls.Add(Me.lblLastChange)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblMisc)
        Me.Controls.Add(Me.pnlMisc)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblReference)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Dimable)
        Me.Controls.Add(Me.lstChanges)
        Me.Controls.Add(Me.lblListBox)
        Me.Controls.Add(Me.lstValues)
        Me.Controls.Add(Me.txtDeviceString)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblDeviceType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblDeviceCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblValue)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboDevices)
        Me.Controls.Add(Me.cboLocations)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "velnoZo"
        Me.pnlMisc.ResumeLayout(False)
        Me.pnlMisc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboLocations As System.Windows.Forms.ComboBox
    Friend WithEvents cboDevices As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDeviceCode As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDeviceString As System.Windows.Forms.TextBox
    Friend WithEvents lstValues As System.Windows.Forms.ListBox
    Friend WithEvents lblListBox As System.Windows.Forms.Label
    Friend WithEvents lstChanges As System.Windows.Forms.ListBox
    Friend WithEvents StatusOnly As System.Windows.Forms.Label
    Friend WithEvents Dimable As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblDeviceType As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblReference As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnlMisc As System.Windows.Forms.Panel
    Friend WithEvents lblMisc As System.Windows.Forms.Label
    Friend WithEvents lbl004 As System.Windows.Forms.Label
    Friend WithEvents ExtendedDim As System.Windows.Forms.Label
    Friend WithEvents PresetDim As System.Windows.Forms.Label
    Friend WithEvents lbl008 As System.Windows.Forms.Label
    Friend WithEvents lbl00020 As System.Windows.Forms.Label
    Friend WithEvents Thermostat As System.Windows.Forms.Label
    Friend WithEvents lbl00080 As System.Windows.Forms.Label
    Friend WithEvents ValueNamesSelectable As System.Windows.Forms.Label
    Friend WithEvents lbl00200 As System.Windows.Forms.Label
    Friend WithEvents lbl00400 As System.Windows.Forms.Label
    Friend WithEvents ComposePresetDim As System.Windows.Forms.Label
    Friend WithEvents lbl01000 As System.Windows.Forms.Label
    Friend WithEvents OtherDirectLevelDimming As System.Windows.Forms.Label
    Friend WithEvents StatusChangeCausesSetio As System.Windows.Forms.Label
    Friend WithEvents ValueChangeCausesSetio As System.Windows.Forms.Label
    Friend WithEvents lbl10000 As System.Windows.Forms.Label
    Friend WithEvents lbl20000 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblLastChange As System.Windows.Forms.Label
    Friend WithEvents lstSystem As System.Windows.Forms.ListBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnListbox As System.Windows.Forms.Button
    Friend WithEvents btnFreeze As System.Windows.Forms.Button
    Friend WithEvents lstCAPI As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents cboFilter As System.Windows.Forms.ComboBox
    Friend WithEvents lblDeviceName As System.Windows.Forms.Label

End Class
