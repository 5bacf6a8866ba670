''' <summary>
''' Checks that showing MainForm runs loadData on a fresh data copy, so PublicFunction's meter
''' table, SoftSetting row and user profile hold the shipped values.
''' </summary>
Public Class MainFormTests
    <Fact>
    Public Sub Start_ReadsTheDataFile()
        Using frm As MainForm = ShowMainForm()
            Dim dt As DataTable = PublicFunction.getMeterInfo_ALL()
            Assert.Equal(3, dt.Rows.Count)
            Assert.Equal("GM-300 Duo", dt.Rows(2)("MeterName").ToString)
            Assert.Equal("0", PublicFunction.dt_SoftSetting.Rows(0)("ConWayShow").ToString)
            Assert.Equal("2", PublicFunction.dr_Now_UserProfile("MeterNo").ToString)
        End Using
    End Sub
End Class
