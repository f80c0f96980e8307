''' <summary>
''' Shows a calendar that closes as soon as a date is picked, fading in when shown and out when
''' closing; the date panel stays hidden during each fade.
''' </summary>
Public Class FormDate

    Private Sub Calendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Calendar.DateSelected

        Me.Close()

    End Sub

    Private Sub FormDate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Opacity = 0

        Me.BackColor = FormTransactions.BackColor
        ' Using the back colour as the transparency key makes the form's own background invisible,
        ' leaving only its controls visible.
        Me.TransparencyKey = Me.BackColor

        PnlDate.Visible = False

    End Sub

    Private Sub FormDate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Each pass adds 0.05 and repaints, so the fade takes about 20 steps and blocks the UI
        ' thread meanwhile.
        While Me.Opacity < 1
            Me.Opacity += 0.05
            Me.Refresh()
        End While

        PnlDate.Visible = True

    End Sub

    Private Sub FormDate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        PnlDate.Visible = False

        While Me.Opacity > 0
            Me.Opacity -= 0.05
            Me.Refresh()
        End While

    End Sub

    Private Sub Btn_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim ctl As Button = DirectCast(sender, Button)

        'Allargo il pulsante
        While ctl.Height < 30
            ' Height and width each grow by one pixel per pass until the height reaches 30; from
            ' 26 that is four passes.
            ctl.Height += 1
            ctl.Width += 1
            ctl.Refresh()
        End While

    End Sub

    Private Sub Btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim ctl As Button = DirectCast(sender, Button)

        'Riduco il pulsante
        While ctl.Height > 26
            ctl.Height -= 1
            ctl.Width -= 1
            ctl.Refresh()
        End While

    End Sub

End Class
