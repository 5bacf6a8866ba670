''' <summary>
''' Checks the export path end to end: the file name that the Export dialog proposes and its OK and
''' Cancel results, the CSV that exportMeterRecord writes from a fresh data copy, and the pressed
''' and normal images of the dialog's and the Clear step's buttons.
''' </summary>
Public Class ExportTests
    <Fact>
    Public Sub Export_ProposesAFileAndAnswersNextAndCancel()
        Using frm As New Export()
            frm.Show()
            Dim sFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            ' The fourteen digits are those of sDateFormat without its separators: 4 for the year
            ' and 2 each for month, day, hour, minute and second.
            Assert.Matches("^" & Text.RegularExpressions.Regex.Escape(sFolder & "\ExportFile_") & "\d{14}\.csv$", frm.tb_Path.Text)
            Assert.Equal("Export to file:", frm.l_Path.Text)
            Click(frm, "btnNext")
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        Using frm As New Export()
            frm.Show()
            Click(frm, "btnCancel")
            Assert.Equal(DialogResult.Cancel, frm.DialogResult)
            ' Cancel also leaves the path empty, so the dialog's text gives nothing to write to.
            Assert.Equal("", frm.tb_Path.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Csv_HoldsTheHeaderAndEachRecord()
        UseDataCopy()
        PublicFunction.loadData()
        ' GetTempFileName creates an empty file, which the StreamWriter then overwrites.
        Dim sPath As String = IO.Path.GetTempFileName()
        PublicFunction.exportMeterRecord(sPath)
        Dim lines As String() = IO.File.ReadAllLines(sPath)
        ' One header line plus the copy's five records.
        Assert.Equal(6, lines.Length)
        ' The header lists the MeterRecord columns in table order.
        Assert.Equal("MeterNo,RecordTime,Glucose", lines(0))
        Assert.Equal("1,2026/11/02 07:30:00,104", lines(1))
        Assert.Equal("2,2026/11/04 07:20:00,110", lines(5))
    End Sub

    ' Job 5: a button shows its pressed image while held and its normal image again on release.
    <Fact>
    Public Sub Buttons_ShowThePressedImageWhileHeld()
        Dim pressed As Integer = Color.FromArgb(170, 40, 32).ToArgb()
        Dim normal As Integer = Color.FromArgb(250, 66, 56).ToArgb()
        ' OnMouseDown and OnMouseUp are protected on Control, so reflection calls them to press
        ' and release a button without a real mouse.
        Dim onMouseDown = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim onMouseUp = GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        Using frm As New Export(), uc As New UC_ClearMeterRecord()
            ' The same check runs on Export's btnNext and on UC_ClearMeterRecord's btn_Back.
            For Each btn As Control In {frm.Controls.Find("btnNext", True)(0), uc.Controls.Find("btn_Back", True)(0)}
                onMouseDown.Invoke(btn, {args})
                ' The colour of pixel (0, 0) tells the pressed image from the normal one.
                Assert.Equal(pressed, CType(btn.BackgroundImage, Bitmap).GetPixel(0, 0).ToArgb())
                onMouseUp.Invoke(btn, {args})
                Assert.Equal(normal, CType(btn.BackgroundImage, Bitmap).GetPixel(0, 0).ToArgb())
            Next
        End Using
    End Sub
End Class
