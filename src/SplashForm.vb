''' <summary>
''' Shows one splash window that closes itself when the message loop first goes idle. ShowSplash
''' stores the form in a shared field and hooks Application.Idle. The idle handler closes the form,
''' clears the field and unhooks itself, which allows a later ShowSplash. On load the form lists the
''' command-line arguments.
''' </summary>
Public Class SplashForm
    Private Shared _form As SplashForm = Nothing
    Public Shared ReadOnly Property Form() As SplashForm
        Get
            Return _form
        End Get
    End Property

    Public Shared Sub ShowSplash()
        If _form Is Nothing Then
            AddHandler Application.Idle, AddressOf Application_Idle
            _form = New SplashForm()
            _form.Show()
        Else
            MessageBox.Show("SplashFormはインスタンス化せず直接起動してください")
        End If
    End Sub

    Private Shared Sub Application_Idle(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _form Is Nothing Then
            If Not _form.IsDisposed Then
                _form.Close()
            End If
        End If
        _form = Nothing
        RemoveHandler Application.Idle, AddressOf Application_Idle
    End Sub

    Private Sub SplashForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first element is the program's own path, so it is listed as (1).
        Dim args() As String = System.Environment.GetCommandLineArgs
        Dim counter As Integer = 1
        Dim el As String

        TextBox1.Text = "<< 引数解析 >>"
        For Each el In args
            ' The header is already set, so each argument starts on a new line below it.
            If TextBox1.Text <> "" Then
                TextBox1.Text &= vbCrLf
            End If
            TextBox1.Text &= "(" & counter & ")" & el
            counter += 1
        Next
        Label1.Refresh()
        Me.Refresh()
    End Sub

End Class
