Public Class MainForm
    ' The UI strings, read by every screen.
    Friend Shared rm As System.Resources.ResourceManager = My.Resources.ResourceManager
    ' The running main form.
    Friend Shared [Default] As MainForm
    ' Holds the time too: Export keeps its digits for the export file's name.
    Friend Shared sDateFormat As String = "yyyy/MM/dd HH:mm:ss"
    ' "en-US" picks the _mmol meter pictures.
    Friend Shared APPLang As String = System.Globalization.CultureInfo.CurrentUICulture.Name
    Friend Shared APP_Title As String = "Teldalor"

    Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        [Default] = Me
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PublicFunction.loadData()
    End Sub

End Class
