''' <summary>
''' Form that, when loaded, positions itself centered over the form that owns it.
''' </summary>
Public Class frm_msg

    ''' <summary>
    ''' Requires an Owner set before loading; \ truncates, so owner width 500 and form width 301
    ''' give offset 99.
    ''' </summary>
    Private Sub frm_msg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '表示元のフォーム（Show で渡した Owner）の中央に表示します。
        Me.Location = New Point((Me.Owner.Location.X + (Me.Owner.Width - Me.Width) \ 2), (Me.Owner.Location.Y + (Me.Owner.Height - Me.Height) \ 2))

    End Sub

End Class
