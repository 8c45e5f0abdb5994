''' <summary>Asks for a password number; mintPassWord holds it when the dialog closes.</summary>
Public Class mFrmPassWord
    Inherits Form

    ''' <summary>
    ''' Read after the dialog closes. Every way of closing it (Enter, Escape or the title-bar
    ''' button) stores the parsed entry here, so Escape also overwrites the earlier value.
    ''' </summary>
    Public mintPassWord As Integer

    Private ReadOnly txtPassWord As New TextBox With {.Location = New Point(120, 20), .Width = 140,
        .PasswordChar = "*"c, .Font = New Font("ＭＳ ゴシック", 12.0F)}

    Public Sub New()
        Me.Text = "パスワード"
        Me.ClientSize = New Size(290, 70)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Controls.Add(New Label With {.Text = "パスワード :", .Location = New Point(10, 22), .AutoSize = True})
        Controls.Add(txtPassWord)
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        ' The module keeps one shared instance (gobjPassWord), so each showing clears the previous
        ' entry before focusing the box.
        If Visible Then
            txtPassWord.Text = ""
            txtPassWord.Focus()
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then Close()
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' Val reads only the leading number, so "12ab" gives 12 and "" gives 0. CInt then rounds,
        ' turning "1.5" into 2.
        mintPassWord = CInt(Val(txtPassWord.Text))
        MyBase.OnFormClosing(e)
    End Sub

End Class
