' Every test drives forms on one thread and shares PublicFunction's data, so none runs in parallel.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestData
    ''' <summary>
    ''' Points PublicFunction at a fresh copy of the shipped data file.
    ''' </summary>
    Friend Sub UseDataCopy()
        Dim sCopy As String = IO.Path.GetTempFileName()
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TeldalorData.xml"), sCopy, True)
        PublicFunction.sDataFile = sCopy
    End Sub

    ''' <summary>
    ''' Creates and shows MainForm as the program does, over a fresh copy of the data file.
    ''' </summary>
    Friend Function ShowMainForm() As MainForm
        UseDataCopy()
        Dim frm As New MainForm()
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ' Clicks a button that its form or control keeps private.
    Friend Sub Click(ByVal parent As Control, ByVal sButton As String)
        CType(parent.Controls.Find(sButton, True)(0), Button).PerformClick()
        Application.DoEvents()
    End Sub
End Module
