' Lets the user choose where an export file is written, defaulting to a timestamped .csv file in
' the user's Personal folder. On load it sets localized button captions, builds the default name
' and clips the window to rounded corners. Clicking the path box opens a save dialog seeded with
' that name. OK and Cancel each set DialogResult, and Cancel also blanks tb_Path, so a caller
' reading it after close sees an empty string.
Imports System.Windows.Forms.Form
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing.Imaging


Public Class Export

    ''' <summary>
    ''' Base file name without extension, built on load and reused as the save dialog's initial file
    ''' name.
    ''' </summary>
    Dim sFileName As String
    Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        l_Path.Text = MainForm.rm.GetString("Export_FileName")
    End Sub


    Private Sub Export_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.setButtonText()
        ' Drops every non-digit from the time formatted with MainForm.sDateFormat, so separators
        ' never reach the file name; a formatted "12:34:56" contributes "123456".
        sFileName = "ExportFile_" + System.Text.RegularExpressions.Regex.Replace(DateTime.Now.ToString(MainForm.sDateFormat), "[^0-9]", "")
        tb_Path.Text = (System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\" & sFileName & ".csv")
        adjustForm()
    End Sub

    ''' <summary>
    ''' Clips the form to four corner arcs sized from the current form size, so it must run after
    ''' the size is final.
    ''' </summary>
    Private Sub adjustForm()
        Dim path As New Drawing2D.GraphicsPath()

        Dim left As Single = 0
        Dim top As Single = 0

        Dim width As Single = Me.Size.Width
        Dim height As Single = Me.Size.Height
        Const CONST_CORNER_SIZE As Single = 10
        Dim wc As Single = CONST_CORNER_SIZE ' width direction corner
        Dim hc As Single = CONST_CORNER_SIZE ' height direction corner
        ' The upper-left arc box is 4 by 4 and the upper-right 11 by 11, while the lower corners
        ' use 10 by 10.
        path.AddArc(left, top, wc - 6, hc - 6, 180, 90) ' Upper-left corner
        path.AddArc(width - wc, top, wc + 1, hc + 1, 270, 90) ' Upper-right
        path.AddArc(width - wc, height - hc, wc, hc, 0, 90) ' Lower-right
        path.AddArc(left, height - hc, wc, hc, 90, 90) ' Lower-left
        path.CloseAllFigures()

        Dim r As New Region(path)
        Me.Region = r
        path.Dispose()
    End Sub

    Private Sub setButtonText()
        btnNext.Text = MainForm.rm.GetString("Button_OK")
        btnCancel.Text = MainForm.rm.GetString("Button_Cancel")

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The empty path is how a caller tells a cancel apart from a chosen file.
        tb_Path.Text = String.Empty
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub tb_Path_Click(sender As Object, e As EventArgs) Handles tb_Path.Click
        sfd_FileName.Filter = "text file (*.txt)|*.txt|csv file (*.csv)|*.csv"
        ' FilterIndex counts from 1, so 2 preselects the csv entry.
        sfd_FileName.FilterIndex = 2
        sfd_FileName.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        sfd_FileName.DefaultExt = "csv"
        sfd_FileName.AddExtension = True
        sfd_FileName.RestoreDirectory = True
        sfd_FileName.FileName = sFileName
        sfd_FileName.SupportMultiDottedExtensions = False

        Dim dlgRet As System.Windows.Forms.DialogResult
        dlgRet = sfd_FileName.ShowDialog()

        ' If the save dialog is dismissed, the earlier path is kept.
        If (dlgRet = DialogResult.OK) Then
            tb_Path.Text = sfd_FileName.FileName
        End If
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Shows the pressed image while the button is held, and the enter, leave and up handlers
    ''' restore the normal image.
    ''' </summary>
    Private Sub btn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNext.MouseDown, btnCancel.MouseDown
        CType(sender, Button).BackgroundImage = My.Resources.MSG_Button_Select
    End Sub
    Private Sub btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.MouseEnter, btnCancel.MouseEnter
        CType(sender, Button).BackgroundImage = My.Resources.MSG_Button
    End Sub
    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.MouseLeave, btnCancel.MouseLeave
        CType(sender, Button).BackgroundImage = My.Resources.MSG_Button
    End Sub
    Private Sub btn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNext.MouseUp, btnCancel.MouseUp
        CType(sender, Button).BackgroundImage = My.Resources.MSG_Button
    End Sub

End Class
