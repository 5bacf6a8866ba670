''' <summary>
''' Drives the Clear action through MainForm. ShowClearStep2 takes a fresh data copy to step 2 with
''' the first meter chosen, and each test then clicks ucClear's Next and checks the message, its
''' colour and what reaches the data file.
''' </summary>
Public Class ClearTests
    ' MainForm at step 2 of the Clear action, with the first meter chosen in step 1.
    Private Shared Function ShowClearStep2() As MainForm
        Dim frm As MainForm = ShowMainForm()
        frm.btn_Clear.PerformClick()
        Application.DoEvents()
        frm.ucMeter.CB_Meter.SelectedIndex = 0
        ' Next first saves the choice through saveMeter; only after that, in clear mode, does
        ' ucClear replace ucMeter in the panel.
        frm.btn_Next.PerformClick()
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub Next_DeletesTheChosenMetersRecords()
        Using frm As MainForm = ShowClearStep2()
            ' The Clear action creates UC_Meter without the picture, since showMeter is given
            ' False.
            Assert.False(frm.ucMeter.PB_MeterPicture.Visible)
            Assert.Same(frm.ucClear, frm.pnl_Main.Controls(0))
            ' Back and then Next again check that step 1 returns to the panel and that going
            ' forward reuses the same ucClear.
            Click(frm.ucClear, "btn_Back")
            Assert.Same(frm.ucMeter, frm.pnl_Main.Controls(0))
            frm.btn_Next.PerformClick()
            Assert.Same(frm.ucClear, frm.pnl_Main.Controls(0))

            Click(frm.ucClear, "btn_Next")
            ' Of the copy's five records, two belong to the first meter, so two are deleted and
            ' the three left all have MeterNo 2.
            Assert.Equal("2 record(s) of the meter were deleted.", frm.ucClear.lb_MSG.Text)
            Assert.Equal(Color.FromArgb(66, 66, 66), frm.ucClear.lb_MSG.ForeColor)
            Assert.False(frm.ucClear.lb_Title.Visible)
        End Using
        ' Reloading reads the file that deleteMeterRecord saved, so this checks what was written,
        ' not only the DataSet in memory.
        PublicFunction.loadData()
        Dim rows = PublicFunction.dt_SoftSetting.DataSet.Tables("MeterRecord").Rows.Cast(Of DataRow)
        Assert.Equal({"2", "2", "2"}, rows.Select(Function(r) r("MeterNo").ToString).ToArray())
    End Sub

    <Fact>
    Public Sub FailedSave_ShowsTheMessageInRed()
        Using frm As MainForm = ShowClearStep2()
            ' With the folder missing, saveData throws after the rows have been removed, and the
            ' Catch in ucClear_rtEvent_Button turns that into the red message.
            PublicFunction.sDataFile = IO.Path.Combine(IO.Path.GetTempPath(), "no-such-folder", "data.xml")
            Click(frm.ucClear, "btn_Next")
            Assert.StartsWith("The records could not be deleted: ", frm.ucClear.lb_MSG.Text)
            Assert.Equal(Color.Red, frm.ucClear.lb_MSG.ForeColor)
        End Using
    End Sub
End Class
