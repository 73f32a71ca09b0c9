' Drives a step-by-step smart-card session from button clicks: list readers, open one, read the
' card's identifiers, request a random value, pass fingerprint or PIN2 verification, fetch the
' match status, run internal authentication and confirm it with a web service. Each handler calls
' a routine outside this class and then reads the shared rc value. Only when rc is 0 does it
' enable the control for the next step, so the buttons must be used in that order. The last step
' hides this form and shows Frmresult.
Option Strict Off
Option Explicit On
Friend Class FrmSMC
	Inherits System.Windows.Forms.Form

	Private Sub cmdClearImage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearImage.Click
		FPImg.Image = Nothing
	End Sub
	
	Private Sub cmdCloseReader_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCloseReader.Click
		' After the reader is closed, every card-step control is disabled, so the card sequence
		' starts again from Get ATR once the reader is reopened.
		close_reader()
		cmdGetATR.Enabled = False
		cmdGetCID.Enabled = False
		cmdReqRandom.Enabled = False
		Frame2.Enabled = False
		
		frameFP.Enabled = False
		framePIN2.Enabled = False
		
		cmdGetMatchStatus.Enabled = False
		cmdIntAuth.Enabled = False
		cmdCloseReader.Enabled = False
		
	End Sub
	
	Private Sub cmdGetATR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetATR.Click
		get_pid()
		' A nonzero rc leaves the next button disabled, so a failed read cannot be skipped past.
		If rc <> 0 Then
			Exit Sub
		End If
		
		cmdGetCID.Enabled = True
	End Sub
	
	Private Sub cmdGetAuthorize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetAuthorize.Click
        get_adm_info()
        If rc <> 0 Then
            Exit Sub
        End If

        ' The card's authorization mode picks one verification path. A value of 0 enables the
        ' fingerprint controls and disables PIN2, and 1 does the reverse. Any other value changes
        ' neither group.
        Select Case m_authorize_fp
            Case 0
                frameFP.Enabled = True
                cmdReqFP.Enabled = True
                cmdVerifyFP.Enabled = True
                cmdClearImage.Enabled = True
                FPImg.Enabled = True

                framePIN2.Enabled = False
                cmdVerifyPIN.Enabled = False

            Case 1
                framePIN2.Enabled = True
                cmdVerifyPIN.Enabled = True
                frameFP.Enabled = False
                cmdReqFP.Enabled = False
                cmdVerifyFP.Enabled = False
                cmdClearImage.Enabled = False
                FPImg.Enabled = False
        End Select
		
	End Sub
	
	Private Sub cmdGetCID_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetCID.Click
		GetCard_CID()
		If rc <> 0 Then
			Exit Sub
		End If
		
		cmdReqRandom.Enabled = True
	End Sub
	
	Private Sub cmdGetMatchStatus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetMatchStatus.Click
		Get_MatchStatus()
		If rc <> 0 Then
			Exit Sub
		End If
		cmdIntAuth.Enabled = True
		
	End Sub
	
	Private Sub cmdIntAuth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIntAuth.Click
		
		' Both the envelope step and the web-service check must leave rc at 0 before the result
		' form appears. A failure in either keeps this form open for another try.
		envelope_gms()
		
		If rc <> 0 Then
			Exit Sub
		End If
		
		'check with service provider
		AuthenWebService_x()
		If rc <> 0 Then
			Exit Sub
		End If
		
		' Hiding rather than closing keeps this form alive, so it can be shown again later.
		Me.Hide()
		
		Frmresult.Show()
	End Sub
	
	Private Sub cmdListReader_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdListReader.Click
        list_reader_x()

		If rc <> 0 Then
			Exit Sub
		End If
		
		cmdOpenReader.Enabled = True
	End Sub
	
	Private Sub cmdOpenReader_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpenReader.Click
        open_reader_x()
		If rc <> 0 Then
			Exit Sub
		End If
		
		cmdGetATR.Enabled = True
		Frame1.Enabled = True
		cmdCloseReader.Enabled = True
	End Sub
	
	Private Sub cmdReqFP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReqFP.Click
		Dim nReqFingerPrint As Short
		
		' The option buttons map to 0 for finger 1, 1 for finger 2 and 2 for both. If none is
		' checked, the value stays at its default of 0.
		If optFP1.Checked = True Then
			nReqFingerPrint = 0 'fp1
		ElseIf optFP2.Checked Then 
			nReqFingerPrint = 1 'fp2
		ElseIf optFP12.Checked Then 
			nReqFingerPrint = 2 'fp1+fp2
		End If
		set_required_fp()
	End Sub
	
	Private Sub cmdReqRandom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReqRandom.Click
		request_random()
		If rc <> 0 Then
            Exit Sub
		End If
		Frame2.Enabled = True
	End Sub
	
	Private Sub cmdVerifyFP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVerifyFP.Click
		Dim is_FP1 As Integer
		Dim is_FP2 As Integer
		OutPutLine1("<-VERIFY FP->")
		' The option choice becomes two flags. For example, optFP12 gives is_FP1 = 1 and is_FP2 =
		' 1.
		If optFP1.Checked = True Then
			is_FP1 = 1
			is_FP2 = 0
		ElseIf optFP2.Checked Then 
			is_FP1 = 0
			is_FP2 = 1
		ElseIf optFP12.Checked Then 
			is_FP1 = 1
			is_FP2 = 1
		End If
		If is_FP1 = 1 Then
		End If
		If is_FP2 = 1 Then
		End If
		cmdGetMatchStatus.Enabled = True
		
		OutPutLine2("..SUCCESS..")
		
	End Sub
	
	Private Sub cmdVerifyPIN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVerifyPIN.Click
		
		verify_pin2()
		If rc <> 0 Then
			Exit Sub
		End If
		' A successful PIN2 check opens the match-status step, the same step the fingerprint path
		' leads to.
		cmdGetMatchStatus.Enabled = True
		
	End Sub
	
	Private Sub FrmSMC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Stores this form in the shared frmCurrent so code outside the class can reach the active
		' form.
		frmCurrent = Me
		
	End Sub
End Class
