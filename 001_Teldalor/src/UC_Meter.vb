''' <summary>
''' Meter-selection panel that fills the meter list from PublicFunction.getMeterInfo_ALL and
''' preselects the meter saved in the current user profile. Choosing a meter loads its picture, sets
''' up a user-number list for multi-user meters and raises rtEvent_MeterID. Choosing a connection
''' way raises rtEvent_CONNECT, either as a cable link or with the chosen COM port number. Serial
''' ports are listed only for wireless. The host calls checkUIbySave to validate the choices and
''' getParameter to turn them into name/value rows; CB_Meter.Tag holds the AutoNo values in list
''' order, which links the two steps.
''' </summary>
Public Class UC_Meter
    Private bMultiUser As Boolean
    Private ShowPicture As Boolean
    Private bShowUserNo As Boolean
    Private DT_MeterInfo As System.Data.DataTable

    ''' <summary>
    ''' The user-number row can appear only in download mode. In every other mode it stays hidden
    ''' even for multi-user meters.
    ''' </summary>
    Sub New(ByVal bShowPicture As Boolean, ByVal textColor As Color, ByVal MODE As UC_Step12.setMode)
        MyBase.New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定
        ShowPicture = bShowPicture
        If MODE = UC_Step12.setMode.download Then
            bShowUserNo = True
        Else
            bShowUserNo = False
        End If

        lb_comport.ForeColor = textColor
        Me.lbConway.ForeColor = textColor
        Me.l_UserNo.ForeColor = textColor
        Me.lb_Meter.ForeColor = textColor
    End Sub
    Private Sub UI_setup(ByVal ShowPicture As Boolean)

        PB_MeterPicture.Location = New Point(5, 12)
        ' The picture is square, with each side 14 pixels less than the control width.
        PB_MeterPicture.Size = New Size(Me.Size.Width - 14, Me.Size.Width - 14)
        PB_MeterPicture.Visible = ShowPicture
        If ShowPicture = False Then
            ' Without a picture the labels start 20 pixels below the picture's top-left corner.
            ' With a picture they start 10 pixels below its bottom edge.
            lb_Meter.Location = New Point(PB_MeterPicture.Location.X, PB_MeterPicture.Location.Y + 20)
        Else
            lb_Meter.Location = New Point(PB_MeterPicture.Location.X - 2, PB_MeterPicture.Location.Y + PB_MeterPicture.Size.Height + 10)
        End If

        ' Label rows sit 33 pixels apart. Each combo box is placed 155 pixels to the right of its
        ' label and 4 pixels higher, for example a label at (5, 40) gets its combo at (160, 36).
        l_UserNo.Location = New Point(lb_Meter.Location.X, lb_Meter.Location.Y + 33)
        lbConway.Location = New Point(l_UserNo.Location.X, l_UserNo.Location.Y + 33)
        lb_comport.Location = New Point(lbConway.Location.X, lbConway.Location.Y + 33)

        CB_Meter.Location = New Point(lb_Meter.Location.X + 155, lb_Meter.Location.Y - 4)
        cb_UserNo.Location = New Point(l_UserNo.Location.X + 155, l_UserNo.Location.Y - 4)
        cb_Conway.Location = New Point(lbConway.Location.X + 155, lbConway.Location.Y - 4)
        cb_comport.Location = New Point(lb_comport.Location.X + 155, lb_comport.Location.Y - 4)

    End Sub

    ''' <summary>
    ''' When the user-number row is hidden, the connection-way and COM-port rows move up one
    ''' 33-pixel step into its place so no gap is left. When it is shown they move back below it.
    ''' </summary>
    Private Sub showUserNo(ByVal p As Boolean)
        cb_UserNo.Enabled = p
        cb_UserNo.Visible = p
        l_UserNo.Visible = p
        If p Then
            cb_Conway.Location = New Point(cb_UserNo.Location.X, cb_UserNo.Location.Y + 33)
            cb_comport.Location = New Point(cb_Conway.Location.X, cb_Conway.Location.Y + 33)
            lbConway.Location = New Point(l_UserNo.Location.X, l_UserNo.Location.Y + 33)
            lb_comport.Location = New Point(lbConway.Location.X, lbConway.Location.Y + 33)
        Else
            cb_Conway.Location = New Point(CB_Meter.Location.X, CB_Meter.Location.Y + 33)
            cb_comport.Location = New Point(cb_Conway.Location.X, cb_Conway.Location.Y + 33)
            lbConway.Location = New Point(lb_Meter.Location.X, lb_Meter.Location.Y + 33)
            lb_comport.Location = New Point(lbConway.Location.X, lbConway.Location.Y + 33)
        End If

    End Sub


    Private Sub UC_Meter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        UI_setup(ShowPicture)

        lb_Meter.Text = MainForm.rm.GetString("DownLoad_Step2_Meter")
        l_UserNo.Text = MainForm.rm.GetString("UserNo")
        DT_MeterInfo = PublicFunction.getMeterInfo_ALL()
        Dim indexSelected As Integer = 0
        Dim i As Integer = 0
        ' The array is filled in the same order as CB_Meter's items, so index i of the list maps
        ' to AutoNo(i). getParameter relies on this through the Tag.
        Dim MeterAutoNo As String() = New String(DT_MeterInfo.Rows.Count - 1) {}
        For Each tmpRow As DataRow In DT_MeterInfo.Rows
            MeterAutoNo(i) = tmpRow("AutoNo").ToString
            CB_Meter.Items.Add(tmpRow("MeterName").ToString)
            ' If no AutoNo matches the profile's MeterNo, indexSelected stays 0 and the first
            ' meter is chosen.
            If tmpRow("AutoNo").ToString.Equals(PublicFunction.dr_Now_UserProfile("MeterNo").ToString) Then
                indexSelected = i
            End If
            i = i + 1
        Next
        CB_Meter.Tag = MeterAutoNo
        ' Changing the index runs CB_Meter_SelectedIndexChanged, which sets up the user list and
        ' picture and raises rtEvent_MeterID.
        CB_Meter.SelectedIndex = indexSelected


        Dim DT_Conway As DataTable
        DT_Conway = New System.Data.DataTable()
        DT_Conway.Columns.Add("Display", GetType(String))
        DT_Conway.Columns.Add("Value", GetType(Integer))

        cb_Conway.DataSource = Nothing
        cb_Conway.Items.Clear()
        lb_comport.Text = MainForm.rm.GetString("DownLoad_Step2_Comport")
        lbConway.Text = MainForm.rm.GetString("Conway")
        cb_Conway.Visible = True
        lbConway.Visible = True
        ' ConWayShow 1 offers wired only and hides the choice. 2 offers wireless only. Any other
        ' value offers both, wired first.
        If Convert.ToInt32(PublicFunction.dt_SoftSetting.Rows(0).Item("ConWayShow").ToString) = 1 Then
            cb_Conway.Visible = False
            lbConway.Visible = False
            Dim DrOne As DataRow = DT_Conway.NewRow
            DrOne.Item("Display") = MainForm.rm.GetString("Conway_Wired")
            DrOne.Item("Value") = 1
            DT_Conway.Rows.Add(DrOne)
        ElseIf Convert.ToInt32(PublicFunction.dt_SoftSetting.Rows(0).Item("ConWayShow").ToString) = 2 Then
            Dim DrOne2 As DataRow = DT_Conway.NewRow
            DrOne2.Item("Display") = MainForm.rm.GetString("Conway_Wireless")
            DrOne2.Item("Value") = 2
            DT_Conway.Rows.Add(DrOne2)
        Else
            Dim DrOne As DataRow = DT_Conway.NewRow
            DrOne.Item("Display") = MainForm.rm.GetString("Conway_Wired")
            DrOne.Item("Value") = 1
            DT_Conway.Rows.Add(DrOne)
            Dim DrOne2 As DataRow = DT_Conway.NewRow
            DrOne2.Item("Display") = MainForm.rm.GetString("Conway_Wireless")
            DrOne2.Item("Value") = 2
            DT_Conway.Rows.Add(DrOne2)
        End If

        ' The members are set before the source, so that the first selection already has its Value.
        cb_Conway.DisplayMember = "Display"
        cb_Conway.ValueMember = "Value"
        cb_Conway.DataSource = DT_Conway
        ' The saved ConWay is the Value less one (see getParameter), so "1" is wireless, whose
        ' Value is 2. Only that case restores the saved port; where wireless is no longer offered,
        ' wired is chosen instead.
        If PublicFunction.dr_Now_UserProfile("ConWay").ToString = "1" Then
            cb_Conway.SelectedValue = 2
            If Not cb_Conway.SelectedValue Is Nothing Then
                ' The saved port number is passed so LoadLocalComPort can preselect it if that
                ' port still exists.
                LoadLocalComPort(Convert.ToInt32(PublicFunction.dr_Now_UserProfile("MeterComPort")))
            Else
                cb_Conway.SelectedValue = 1
            End If
        Else
            cb_Conway.SelectedValue = 1
        End If

        PB_MeterPicture.BackgroundImageLayout = ImageLayout.Stretch

    End Sub
    Private Sub LoadLocalComPort(ByVal i As Integer)
        cb_comport.DataSource = Nothing
        cb_comport.Items.Clear()
        Dim DT_ComPort As DataTable
        DT_ComPort = New System.Data.DataTable()
        DT_ComPort.Columns.Add("Display", GetType(String))
        DT_ComPort.Columns.Add("Value", GetType(String))

        Dim ArrayComPorts() As String
        ArrayComPorts = System.IO.Ports.SerialPort.GetPortNames() '取得可用的COMPort
        Dim MeterPortValue As Integer = 0
        For Each s As String In ArrayComPorts
            ' Non-digits are removed, so "COM12" becomes "12", and this is compared with the
            ' requested number as text.
            Dim comPortNo As String = System.Text.RegularExpressions.Regex.Replace(s, "[^0-9]", "") '擷取com port編號
            If comPortNo = i.ToString Then
                ' MeterPortValue stays 0 when no listed port matches, so the first row is selected
                ' below instead.
                MeterPortValue = i
            End If
            Dim DrOne As DataRow = DT_ComPort.NewRow
            DrOne.Item("Display") = "COM" & comPortNo
            DrOne.Item("Value") = comPortNo
            DT_ComPort.Rows.Add(DrOne)
        Next
        DT_ComPort.DefaultView.Sort = "Value ASC"

        ' With no ports at all, one placeholder row with Value -1 is added. getParameter detects
        ' it by its display text.
        If ArrayComPorts.Length <= 0 Then
            Dim DrOne As DataRow = DT_ComPort.NewRow
            DrOne.Item("Display") = MainForm.rm.GetString("ComPort_Non")
            DrOne.Item("Value") = -1
            DT_ComPort.Rows.Add(DrOne)
        End If

        cb_comport.DataSource = DT_ComPort
        cb_comport.DisplayMember = "Display"
        cb_comport.ValueMember = "Value"
        If MeterPortValue <> 0 Then
            cb_comport.SelectedValue = MeterPortValue.ToString
        Else
            If DT_ComPort.Rows.Count >= 1 Then
                cb_comport.SelectedValue = DT_ComPort.Rows.Item(0).Item("Value").ToString
            End If
        End If

    End Sub

    Private Sub cb_comport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_comport.SelectedIndexChanged

        Try
            ' If parsing fails or nothing is selected, the exception is caught and no event is
            ' raised. The placeholder row parses to -1 and is reported.
            RaiseEvent rtEvent_CONNECT(False, Integer.Parse(cb_comport.SelectedValue.ToString))
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cb_Conway_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Conway.SelectedIndexChanged

        ' Wireless (Value 2) loads ports and reports a serial link (bIsCable False). Wired, or no
        ' selection, reports a cable link with no port.
        If Convert.ToInt32(cb_Conway.SelectedValue) = 2 Then
            LoadLocalComPort(Convert.ToInt32(PublicFunction.dr_Now_UserProfile("MeterComPort")))
            If Not cb_comport.SelectedValue Is Nothing Then
                RaiseEvent rtEvent_CONNECT(False, Integer.Parse(cb_comport.SelectedValue.ToString))
            End If

            showComPort(True)
        Else
            ' Nothing becomes 0 for the Integer parameter.
            RaiseEvent rtEvent_CONNECT(True, Nothing)
            showComPort(False)
        End If

    End Sub

    Private Sub cb_Conway_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Conway.SelectionChangeCommitted

    End Sub
    Private Sub showComPort(ByVal p As Boolean)
        cb_comport.Visible = p
        lb_comport.Visible = p

    End Sub

    Private Sub CB_Meter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Meter.SelectedIndexChanged

        Dim myDataRow As DataRow = Nothing
        For Each tmpRow As DataRow In DT_MeterInfo.Rows
            ' The meter is found by its display name, and the first row with that name wins.
            If tmpRow("MeterName").ToString.Equals(CB_Meter.Text) Then
                myDataRow = tmpRow
                Exit For
            End If
        Next

        Dim UserNo As Integer = 0
        ' A UserNo above 1 marks a multi-user meter. The list then offers "User 1" to "User n",
        ' with values 1 to n.
        UserNo = Convert.ToInt16(myDataRow("UserNo").ToString)
        bMultiUser = False
        If UserNo > 1 Then
            bMultiUser = True
            If bShowUserNo Then
                showUserNo(True)
            Else
                showUserNo(False)

            End If


            Dim DT_UserNo As DataTable

            cb_UserNo.DataSource = Nothing
            DT_UserNo = New System.Data.DataTable()
            DT_UserNo.Columns.Add("Name", GetType(String))
            DT_UserNo.Columns.Add("Value", GetType(Integer))

            For j As Integer = 1 To UserNo
                Dim DrOne As DataRow = DT_UserNo.NewRow
                DrOne.Item("Name") = MainForm.rm.GetString("User") & " " & j
                DrOne.Item("Value") = j
                DT_UserNo.Rows.Add(DrOne)
            Next

            cb_UserNo.DataSource = DT_UserNo
            cb_UserNo.DisplayMember = "Name"
            cb_UserNo.ValueMember = "Value"
            ' The user number saved in settings is preselected.
            cb_UserNo.SelectedValue = My.Settings.SUserNo

        Else
            showUserNo(False)
        End If
        Try
            ' The previous picture is released first, so that its file is no longer locked.
            If Not PB_MeterPicture.Image Is Nothing Then
                PB_MeterPicture.Image.Dispose()
            End If
            ' For en-US the file name with the "_mmol" suffix is loaded instead. The path is
            ' relative to the current directory.
            If MainForm.APPLang = "en-US" Then
                PB_MeterPicture.Image = Image.FromFile("image\" & myDataRow("MeterName").ToString & "_mmol.jpg")
            Else
                PB_MeterPicture.Image = Image.FromFile("image\" & myDataRow("MeterName").ToString & ".jpg")
            End If


        Catch
            ' A missing or unreadable file leaves the picture empty on a light steel blue
            ' background instead of failing.
            PB_MeterPicture.Image = Nothing
            PB_MeterPicture.BackColor = Color.LightSteelBlue
        End Try

        RaiseEvent rtEvent_MeterID(myDataRow("MeterID").ToString, bMultiUser, myDataRow("AutoNo").ToString)


    End Sub
    ''' <summary>
    ''' Returns 1 when no connection way is chosen, 2 when the port list is shown but nothing in it
    ''' is selected, and 0 otherwise.
    ''' </summary>
    Friend Function checkUIbySave() As Integer
        If cb_Conway.SelectedIndex = -1 Then
            Return 1
        End If
        If cb_comport.Visible AndAlso cb_comport.SelectedValue Is Nothing Then
            Return 2
        End If
        Return 0
    End Function
    Friend Function getParameter() As DataTable
        Dim DT_Meter As DataTable = New DataTable
        DT_Meter.Columns.Add("Name", GetType(String))
        DT_Meter.Columns.Add("Value", GetType(String))
        Dim tagArray As String() = CB_Meter.Tag
        ' MeterNo is taken through the Tag array by the list position.
        DT_Meter.Rows.Add("MeterNo", tagArray(CB_Meter.SelectedIndex))
        If bMultiUser Then
            ' The stored user number is the 1-based position in quotes, so the third entry gives
            ' "'3'". Single-user meters store "'0'".
            DT_Meter.Rows.Add("MeterUserNo", "'" & (cb_UserNo.SelectedIndex + 1).ToString & "'")
        Else
            DT_Meter.Rows.Add("MeterUserNo", "'0'")
        End If

        ' ConWay is stored as the Value minus one, so wired (1) gives "'0'" and wireless (2) gives
        ' "'1'".
        DT_Meter.Rows.Add("ConWay", "'" & (Convert.ToInt32(cb_Conway.SelectedValue) - 1).ToString & "'")
        If Convert.ToInt32(cb_Conway.SelectedValue) = 1 Then
            DT_Meter.Rows.Add("MeterComPort", "0")
        Else
            ' When only the placeholder is listed, a message is shown and Nothing is returned, so
            ' callers must handle a missing table.
            If cb_comport.Text = MainForm.rm.GetString("ComPort_Non") Then
                MessageBox.Show(MainForm.rm.GetString("Msg_ComError"), MainForm.APP_Title)
                Return Nothing
            End If
            If cb_comport.SelectedValue Is Nothing Then
                DT_Meter.Rows.Add("MeterComPort", "0")
            Else
                ' The port number is taken from the displayed text with the non-digits removed,
                ' for example "COM3" gives "3".
                DT_Meter.Rows.Add("MeterComPort", System.Text.RegularExpressions.Regex.Replace(cb_comport.Text, "[^0-9]", ""))
            End If
        End If

        Return DT_Meter

    End Function

    Private Sub cb_UserNo_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_UserNo.SelectionChangeCommitted
        ' The choice is saved only when the user commits it, not when the code sets SelectedValue
        ' while filling the list.
        My.Settings.SUserNo = Convert.ToInt32(cb_UserNo.SelectedValue.ToString)
    End Sub

    Friend Delegate Sub returnEvent(ByVal MeterID As String, ByVal bMultiUser As Boolean, ByVal Meter_AutoNo As String)
    Friend Event rtEvent_MeterID As returnEvent
    ''' <summary>
    ''' bIsCable is True for wired. For wireless, iCOM carries the selected port number.
    ''' </summary>
    Friend Delegate Sub returnEvent2(ByVal bIsCable As Boolean, ByVal iCOM As Integer)
    Friend Event rtEvent_CONNECT As returnEvent2

End Class
