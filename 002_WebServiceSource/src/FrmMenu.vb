' A menu form that hides itself and shows FrmSMC when either exit button is clicked, and ends the
' application when closed.
Option Strict Off
Option Explicit On

Friend Class FrmMenu
	Inherits System.Windows.Forms.Form
	Private Sub CmdSMC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Hide()
        FrmSMC.Show()
	End Sub

    ''' <summary>
    ''' CmdExit and Button1 share this handler; hiding rather than closing raises no FormClosing, so
    ''' the application keeps running.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExit.Click, Button1.Click
        Me.Hide()
        FrmSMC.Show()
    End Sub

    ''' <summary>
    ''' Closing this form shuts down the whole application, FrmSMC included.
    ''' </summary>
    Private Sub FrmMenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Application.Exit()
    End Sub



    Private Sub CmdPOPINFO_Click(sender As Object, e As EventArgs) Handles CmdPOPINFO.Click

    End Sub

    Private Sub cmdAPOPINFO_Click(sender As Object, e As EventArgs) Handles cmdAPOPINFO.Click

    End Sub

    Private Sub cmdPOPHOUSE_Click(sender As Object, e As EventArgs) Handles cmdPOPHOUSE.Click

    End Sub

    Private Sub HOUSE_Click(sender As Object, e As EventArgs) Handles HOUSE.Click

    End Sub
End Class
