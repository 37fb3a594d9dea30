''' <summary>
''' Splash form that closes when the user clicks the form, its picture or its panel, or types a
''' character key.
''' </summary>
Public NotInheritable Class frmSplashScreen

    Public Sub frmSplashScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' KeyPress is raised only for character keys, so keys such as Shift or the arrows leave the
    ''' form open.
    ''' </summary>
    Private Sub frmSplashScreen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Me.Close()
    End Sub

    Private Sub frmSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' A click on a child control does not raise the form's Click, so each child needs its own
    ''' closing handler.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click
        Me.Close()
    End Sub
End Class
