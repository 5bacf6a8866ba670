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

    ' With its schema, so that a table left with no rows is still there at the next start.
    Friend Shared Sub saveData()
        ds.WriteXml(sDataFile, XmlWriteMode.WriteSchema)
    End Sub

    Friend Shared Function getMeterInfo_ALL() As DataTable
        Return ds.Tables("MeterInfo")
    End Function

    ''' <summary>
    ''' Writes each Name/Value row of UC_Meter.getParameter into the user profile and saves. The
    ''' quotes that getParameter puts around MeterUserNo and ConWay are not stored.
    ''' </summary>
    Friend Shared Sub saveUserProfile(ByVal DT_Meter As DataTable)
        For Each dr As DataRow In DT_Meter.Rows
            dr_Now_UserProfile(dr("Name").ToString) = dr("Value").ToString.Trim("'"c)
        Next
        saveData()
    End Sub

    ''' <summary>
    ''' Deletes the stored records of one meter (its MeterInfo AutoNo), saves, and gives how many
    ''' there were.
    ''' </summary>
    Friend Shared Function deleteMeterRecord(ByVal sMeterNo As String) As Integer
        Dim dt As DataTable = ds.Tables("MeterRecord")
        Dim iCount As Integer = 0
        For i As Integer = dt.Rows.Count - 1 To 0 Step -1
            If dt.Rows(i)("MeterNo").ToString = sMeterNo Then
                dt.Rows.RemoveAt(i)
                iCount += 1
            End If
        Next
        saveData()
        Return iCount
    End Function

    ''' <summary>
    ''' Writes the stored records as CSV: a header line of the column names, then one line a record.
    ''' </summary>
    Friend Shared Sub exportMeterRecord(ByVal sPath As String)
        Dim dt As DataTable = ds.Tables("MeterRecord")
        Using sw As New IO.StreamWriter(sPath)
            sw.WriteLine(String.Join(",", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
            For Each dr As DataRow In dt.Rows
                sw.WriteLine(String.Join(",", dr.ItemArray))
            Next
        End Using
    End Sub
End Class
