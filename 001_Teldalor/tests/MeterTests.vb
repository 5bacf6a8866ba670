''' <summary>
''' Drives step 1 of the Meter action. ShowMeterStep shows MainForm over a fresh data copy, can
''' override ConWayShow first, and clicks Meter. The tests check the meter list, the link list, the
''' user slots, the Name/Value table from getParameter and the status line that the meter and link
''' events write. They also check that what saveMeter stores is preselected after a reload. Checks
''' that need a real port run only when the machine has a serial port.
''' </summary>
Public Class MeterTests
    ' MainForm with its Meter action clicked: UC_Meter in download mode, loaded in the panel.
    Private Shared Function ShowMeterStep(Optional ByVal sConWayShow As String = Nothing) As MainForm
        Dim frm As MainForm = ShowMainForm()
        ' ConWayShow is changed in memory after loadData but before the click creates UC_Meter, so
        ' the new control sees the override; the file keeps its own value.
        If sConWayShow IsNot Nothing Then
            PublicFunction.dt_SoftSetting.Rows(0)("ConWayShow") = sConWayShow
        End If
        frm.btn_Meter.PerformClick()
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function Rows(ByVal dt As DataTable) As String
        ' Flattens getParameter's table into Name=Value pairs joined by semicolons, e.g.
        ' MeterNo=2;MeterUserNo='0'.
        Return String.Join(";", dt.Rows.Cast(Of DataRow).Select(Function(r) r("Name").ToString & "=" & r("Value").ToString))
    End Function

    <Fact>
    Public Sub Meter_ListsTheMetersAndPreselectsTheProfile()
        Using frm As MainForm = ShowMeterStep()
            Dim uc As UC_Meter = frm.ucMeter
            Assert.Equal({"GM-100", "GM-200", "GM-300 Duo"}, uc.CB_Meter.Items.Cast(Of String).ToArray())
            ' GM-200 is preselected because the profile's MeterNo is 2, and the slot list stays
            ' hidden until a meter with slots is chosen.
            Assert.Equal("GM-200", uc.CB_Meter.Text)
            Assert.False(uc.cb_UserNo.Visible)
            ' The events that UC_Meter raises while loading fill the status line: the MeterID, and
            ' Conway_Wired for the cable link.
            Assert.Equal("Meter: GM200    Connection: Cable", frm.lb_Status.Text)
        End Using
    End Sub

    <Theory>
    <InlineData("1", "Cable", False)>
    <InlineData("2", "Wireless", True)>
    <InlineData("0", "Cable|Wireless", True)>
    Public Sub LinkList_FollowsConWayShow(ByVal sConWayShow As String, ByVal sLinks As String, ByVal bShown As Boolean)
        Using frm As MainForm = ShowMeterStep(sConWayShow)
            Dim uc As UC_Meter = frm.ucMeter
            Dim dt As DataTable = CType(uc.cb_Conway.DataSource, DataTable)
            Assert.Equal(sLinks, String.Join("|", dt.Rows.Cast(Of DataRow).Select(Function(r) r("Display").ToString)))
            Assert.Equal(bShown, uc.cb_Conway.Visible)
            ' With no link chosen, checkUIbySave gives 1, the code that saveMeter answers with
            ' Msg_ConwayError.
            uc.cb_Conway.SelectedIndex = -1
            Assert.Equal(1, uc.checkUIbySave())
        End Using
    End Sub

    <Fact>
    Public Sub WirelessOnly_IsASerialLinkAndSavedAsWireless()
        Using frm As MainForm = ShowMeterStep("2")
            Dim uc As UC_Meter = frm.ucMeter
            ' The profile's wired link is not offered, so the user picks the one entry.
            uc.cb_Conway.SelectedIndex = 0
            Assert.True(uc.cb_comport.Visible)
            ' Once the serial link is chosen, the status line shows COM and a port number instead
            ' of Cable.
            Assert.DoesNotContain("Cable", frm.lb_Status.Text)
            ' getParameter gives Nothing when there is no port, and Rows would fail on that, so
            ' this check needs a port.
            If IO.Ports.SerialPort.GetPortNames().Length > 0 Then
                Assert.Contains("ConWay='1'", Rows(uc.getParameter()))
            End If
        End Using
    End Sub

    <Fact>
    Public Sub MultiUserMeter_OffersItsSlots()
        Using frm As MainForm = ShowMeterStep()
            Dim uc As UC_Meter = frm.ucMeter
            ' Index 2 is GM-300 Duo, the meter that has user slots.
            uc.CB_Meter.SelectedIndex = 2
            Dim dt As DataTable = CType(uc.cb_UserNo.DataSource, DataTable)
            Assert.Equal({"User 1", "User 2"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Name").ToString).ToArray())
            Assert.True(uc.cb_UserNo.Visible)
            ' The slot that is preselected comes from the application setting SUserNo.
            Assert.Equal(Global.Teldalor.My.Settings.SUserNo, uc.cb_UserNo.SelectedValue)
            Assert.Equal("Meter: GM300    Connection: Cable", frm.lb_Status.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GetParameter_GivesTheWiredAndTheWirelessChoice()
        Using frm As MainForm = ShowMeterStep()
            Dim uc As UC_Meter = frm.ucMeter
            Assert.Equal(0, uc.checkUIbySave())
            ' The wired link gives MeterComPort 0, and MeterUserNo and ConWay come quoted;
            ' saveUserProfile trims those quotes before storing.
            Assert.Equal("MeterNo=2;MeterUserNo='0';ConWay='0';MeterComPort=0", Rows(uc.getParameter()))

            uc.cb_Conway.SelectedIndex = 1
            Assert.True(uc.cb_comport.Visible)
            Dim ports As String() = IO.Ports.SerialPort.GetPortNames()
            If ports.Length = 0 Then
                ' getParameter would only show Msg_ComError on the "no port" row.
                Assert.Equal("No COM port", uc.cb_comport.Text)
            Else
                ' Keeps only the port name's digits, e.g. COM3 gives 3, which is the form that
                ' MeterComPort and the status line both use.
                Dim sPort As String = Text.RegularExpressions.Regex.Replace(ports(0), "[^0-9]", "")
                Assert.Equal("MeterNo=2;MeterUserNo='0';ConWay='1';MeterComPort=" & sPort, Rows(uc.getParameter()))
                Assert.Equal("Meter: GM200    Connection: COM" & sPort, frm.lb_Status.Text)
            End If
        End Using
    End Sub

    <Fact>
    Public Sub Save_IsPreselectedAtTheNextStart()
        Using frm As MainForm = ShowMeterStep()
            ' Meter index 2 is stored as MeterNo 3 and slot index 1 as MeterUserNo 2, which gives
            ' 3|2|0|0 below.
            frm.ucMeter.CB_Meter.SelectedIndex = 2
            frm.ucMeter.cb_UserNo.SelectedIndex = 1
            Assert.True(frm.saveMeter())
        End Using
        ' Reloading reads back what saveUserProfile wrote, with the quotes already stripped.
        PublicFunction.loadData()
        Dim dr As DataRow = PublicFunction.dr_Now_UserProfile
        Assert.Equal("3|2|0|0", String.Join("|", dr("MeterNo"), dr("MeterUserNo"), dr("ConWay"), dr("MeterComPort")))

        ' A plain new MainForm keeps the same sDataFile, so its Meter click preselects the meter
        ' that was saved.
        Using frm As New MainForm()
            frm.Show()
            frm.btn_Meter.PerformClick()
            Application.DoEvents()
            Assert.Equal("GM-300 Duo", frm.ucMeter.CB_Meter.Text)
        End Using
    End Sub
End Class
