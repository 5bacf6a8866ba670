''' <summary>
''' Panel for the clear-records step of a wizard. On load it shows the localized step message and
''' button captions, and Next and Back raise rtEvent_Button with True or False so the host decides
''' what happens next. setMessage swaps the prompt for a result message and hides the title and both
''' buttons. reLoadUI puts them back, so the two are called in turn when the panel is reused. The
''' mouse handlers show the pressed image only while a button is held down and the normal image
''' otherwise.
''' </summary>
Public Class UC_ClearMeterRecord

    Public Sub New()
        MyBase.New()
        InitializeComponent()

    End Sub

    Private Sub UC_ClearMeterRecord_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lb_MSG.ForeColor = Color.FromArgb(66, 66, 66)
        lb_MSG.Text = MainForm.rm.GetString("ClearData_Step3")
        setButtonText()
    End Sub
    Private Sub setButtonText()

        btn_Back.Text = MainForm.rm.GetString("Button_Back")
        btn_Next.Text = MainForm.rm.GetString("Button_Next")

    End Sub
    ''' <summary>
    ''' OK selects the normal dark grey used elsewhere on this panel, and False selects red. With
    ''' the buttons hidden the user cannot go on from here until reLoadUI runs.
    ''' </summary>
    Friend Sub setMessage(ByVal p As String, OK As Boolean)
        lb_MSG.Text = p
        If OK Then
            lb_MSG.ForeColor = Color.FromArgb(66, 66, 66)

        Else
            lb_MSG.ForeColor = Color.Red
        End If
        lb_Title.Visible = False
        btn_Next.Visible = False
        btn_Back.Visible = False

    End Sub
    Private Sub btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Next.Click


        RaiseEvent rtEvent_Button(True)

    End Sub

    Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click

        RaiseEvent rtEvent_Button(False)

    End Sub
    Friend Sub reLoadUI()
        ' The title shows the fixed step number 2, and it is set here but not in the Load handler.
        lb_Title.Text = MainForm.rm.GetString("Step") & " " & "2"
        lb_MSG.Text = MainForm.rm.GetString("ClearData_Step3")
        lb_MSG.ForeColor = Color.FromArgb(66, 66, 66)

        lb_Title.Visible = True
        btn_Next.Visible = True
        btn_Back.Visible = True


    End Sub

    Private Sub btn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn_Back.MouseDown, btn_Next.MouseDown
        CType(sender, Button).BackgroundImage = My.Resources.MSG_Button_Select

    End Sub

    Private Sub btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Back.MouseEnter, btn_Next.MouseEnter
        CType(sender, Button).BackgroundImage = My.Resources.MSG_Button

    End Sub

    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Back.MouseLeave, btn_Next.MouseLeave
        CType(sender, Button).BackgroundImage = My.Resources.MSG_Button
    End Sub

    Private Sub btn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn_Next.MouseUp, btn_Back.MouseUp
        CType(sender, Button).BackgroundImage = My.Resources.MSG_Button
    End Sub

    ''' <summary>
    ''' bIsNext is True from Next and False from Back.
    ''' </summary>
    Friend Delegate Sub returnEvent(ByVal bIsNext As Boolean)
    Friend Event rtEvent_Button As returnEvent
End Class
