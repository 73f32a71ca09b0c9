' Form that walks through a fixed sequence of card-reader steps, one button per step. Each click
' handler calls a routine and then reads the shared rc value. The next button is enabled only when
' rc is zero, so the steps must run in order: list, open, ATR, CID.
Option Strict Off
Option Explicit On

Friend Class Frmforweb

	Private Sub cmdListReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdListReader.Click
		'List of smart card terminal in computer system
        list_reader_x()
        ' A nonzero rc keeps cmdOpenReader disabled, so a failed listing blocks the later steps.
        If rc <> 0 Then
            Exit Sub
        End If
        cmdOpenReader.Enabled = True
    End Sub

	Private Sub cmdOpenReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenReader.Click
        open_reader_x()
        If rc <> 0 Then
            Exit Sub
        End If
        cmdGetATR.Enabled = True
    End Sub
	
	Private Sub Frmforweb_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
	End Sub
	
	Private Sub cmdGetATR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetATR.Click

        get_pid()

        ' cmdGetCID stays disabled unless get_pid leaves rc at zero.
        If rc <> 0 Then Exit Sub
        cmdGetCID.Enabled = True
    End Sub
	
	Private Sub cmdGetCID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetCID.Click
        ' This is the last step, and it enables no further button.
        GetCard_CID()
        If rc <> 0 Then Exit Sub
        
    End Sub
End Class
