''' <summary>
''' The program's data: one XML DataSet file, read at start and written back after each change.
''' </summary>
Public Class PublicFunction
    ' Beside the exe by default; a test points it at a copy.
    Friend Shared sDataFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TeldalorData.xml")
    Private Shared ds As DataSet
    Friend Shared dt_SoftSetting As DataTable
    Friend Shared dr_Now_UserProfile As DataRow

    Friend Shared Sub loadData()
        ds = New DataSet
        ds.ReadXml(sDataFile)
        dt_SoftSetting = ds.Tables("SoftSetting")
        dr_Now_UserProfile = ds.Tables("UserProfile").Rows(0)
    End Sub

    Friend Shared Function getMeterInfo_ALL() As DataTable
        Return ds.Tables("MeterInfo")
    End Function
End Class
