Public Class MainForm
    ' The UI strings, read by every screen.
    Friend Shared rm As System.Resources.ResourceManager = My.Resources.ResourceManager
    ' Holds the time too: Export keeps its digits for the export file's name.
    Friend Shared sDateFormat As String = "yyyy/MM/dd HH:mm:ss"
    ' "en-US" picks the _mmol meter pictures.
    Friend Shared APPLang As String = System.Globalization.CultureInfo.CurrentUICulture.Name
    Friend Shared APP_Title As String = "Teldalor"

    ' Step 1 of the Meter and Clear actions. WithEvents handles its events from the moment it is
    ' created, since its Load already raises them.
    Friend WithEvents ucMeter As UC_Meter
    Private meterMode As UC_Step12.setMode
    ' Step 2 of the Clear action.
    Friend WithEvents ucClear As UC_ClearMeterRecord
    Private sMeterID As String
    Private sMeterAutoNo As String
    Private sConnect As String

    Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PublicFunction.loadData()
        btn_Meter.Text = rm.GetString("Menu_Meter")
        btn_Clear.Text = rm.GetString("Menu_ClearMeterRecord")
        btn_Export.Text = rm.GetString("Menu_Export")
        btn_Next.Text = rm.GetString("Button_Next")
    End Sub

    Private Sub btn_Meter_Click(sender As Object, e As EventArgs) Handles btn_Meter.Click
        showMeter(True, UC_Step12.setMode.download)
    End Sub

    Private Sub btn_Clear_Click(sender As Object, e As EventArgs) Handles btn_Clear.Click
        showMeter(False, UC_Step12.setMode.clear)
    End Sub

    ' OK writes the records as CSV to the path that the dialog gives; Cancel writes nothing.
    Private Sub btn_Export_Click(sender As Object, e As EventArgs) Handles btn_Export.Click
        Using frm As New Export()
            If frm.ShowDialog(Me) = DialogResult.OK Then
                PublicFunction.exportMeterRecord(frm.tb_Path.Text)
                MessageBox.Show(String.Format(rm.GetString("Msg_ExportDone"), frm.tb_Path.Text), APP_Title)
            End If
        End Using
    End Sub

    Private Sub showMeter(ByVal bShowPicture As Boolean, ByVal MODE As UC_Step12.setMode)
        meterMode = MODE
        ucMeter = New UC_Meter(bShowPicture, Color.FromArgb(66, 66, 66), MODE)
        If bShowPicture Then
            ' The picture is as tall as it is wide (UI_setup), and the rows lie below it. Where the
            ' font scales the control more in width than in height (Mono), its height follows the
            ' width so that those rows stay in view; the panel scrolls.
            ucMeter.Height = ucMeter.Width + 172
        End If
        showStep(ucMeter)
    End Sub

    ' The Next button belongs to step 1; step 2 of the Clear action has its own.
    Private Sub showStep(ByVal uc As Control)
        pnl_Main.Controls.Clear()
        pnl_Main.Controls.Add(uc)
        btn_Next.Visible = uc Is ucMeter
    End Sub

    Private Sub ucMeter_rtEvent_MeterID(ByVal MeterID As String, ByVal bMultiUser As Boolean, ByVal Meter_AutoNo As String) Handles ucMeter.rtEvent_MeterID
        sMeterID = MeterID
        sMeterAutoNo = Meter_AutoNo
        showStatus()
    End Sub

    Private Sub ucMeter_rtEvent_CONNECT(ByVal bIsCable As Boolean, ByVal iCOM As Integer) Handles ucMeter.rtEvent_CONNECT
        If bIsCable Then
            sConnect = rm.GetString("Conway_Wired")
        Else
            sConnect = "COM" & iCOM
        End If
        showStatus()
    End Sub

    Private Sub showStatus()
        lb_Status.Text = String.Format(rm.GetString("Status_Line"), sMeterID, sConnect)
    End Sub

    Private Sub btn_Next_Click(sender As Object, e As EventArgs) Handles btn_Next.Click
        If Not saveMeter() Then
            Return
        End If
        If meterMode = UC_Step12.setMode.clear Then
            If ucClear Is Nothing Then
                ucClear = New UC_ClearMeterRecord()
            End If
            ' Restores the title and buttons that an earlier outcome hid.
            ucClear.reLoadUI()
            showStep(ucClear)
        Else
            MessageBox.Show(rm.GetString("Msg_Saved"), APP_Title)
        End If
    End Sub

    ''' <summary>
    ''' Back returns to step 1. Next deletes the records of the meter chosen there and shows the
    ''' outcome: grey with how many were deleted, red when the deletion or the save failed.
    ''' </summary>
    Private Sub ucClear_rtEvent_Button(ByVal bIsNext As Boolean) Handles ucClear.rtEvent_Button
        If Not bIsNext Then
            showStep(ucMeter)
            Return
        End If
        Try
            Dim iCount As Integer = PublicFunction.deleteMeterRecord(sMeterAutoNo)
            ucClear.setMessage(String.Format(rm.GetString("Msg_ClearDone"), iCount), True)
        Catch ex As Exception
            ucClear.setMessage(String.Format(rm.GetString("Msg_ClearFail"), ex.Message), False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the meter and link chosen in ucMeter into the user profile. False when the choice is
    ''' not complete; the user has been told why.
    ''' </summary>
    Friend Function saveMeter() As Boolean
        Select Case ucMeter.checkUIbySave()
            Case 1
                MessageBox.Show(rm.GetString("Msg_ConwayError"), APP_Title)
                Return False
            Case 2
                MessageBox.Show(rm.GetString("Msg_ComError"), APP_Title)
                Return False
        End Select
        ' Nothing when there is no port; getParameter has already shown Msg_ComError.
        Dim DT_Meter As DataTable = ucMeter.getParameter()
        If DT_Meter Is Nothing Then
            Return False
        End If
        PublicFunction.saveUserProfile(DT_Meter)
        Return True
    End Function

End Class
