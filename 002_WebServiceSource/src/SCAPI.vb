''' <summary>
''' The smart card API (scapi_ope.dll) and the card state that the steps in RND_Webservice share.
''' Every call answers rc 0 on success; otherwise err_code tells why.
''' </summary>
Public Module SCAPI

#Region "Smart card reader and card functions of scapi_ope.dll"

    ' List_Reader(char* reader_list, int* err_code)
    ' reader_list : every reader as a two-digit name length followed by the name.
    Public Declare Function List_Reader Lib "scapi_ope.dll" (ByVal reader_list As String, ByRef err_code As Integer) As Short

    ' Open_Reader(const char* reader_name, int* card_type, int* err_code)
    Public Declare Function Open_Reader Lib "scapi_ope.dll" (ByVal reader_name As String, ByRef card_type As Integer, _
                                                             ByRef err_code As Integer) As Short

    Public Declare Function CloseReader Lib "scapi_ope.dll" () As Short

    ' Select_Applet(const char* aid, int* err_code)
    Public Declare Function Select_Applet Lib "scapi_ope.dll" (ByVal aid As String, ByRef err_code As Integer) As Short

    ' Read_Data(int card_type, int folder, int offset, int len, char* data, int* err_code)
    Public Declare Function Read_Data Lib "scapi_ope.dll" (ByVal card_type As Integer, ByVal folder As Integer, _
                                                           ByVal offset As Integer, ByVal len_data As Integer, _
                                                           ByVal data As String, ByRef err_code As Integer) As Short

    ' GetCardInfo(char* cid, char* name_th, char* name_en, char* birth_day, char* address, int* status)
    Public Declare Function GetCardInfo Lib "scapi_ope.dll" (ByVal cid As String, ByVal name_th As String, _
                                                             ByVal name_en As String, ByVal birth_day As String, _
                                                             ByVal address As String, ByRef status As Integer) As Short

    ' GetInfo_ADM(int card_type, char* version, int* state, int* authorize_fp, char* laser_id, int* err_code)
    ' laser_id : the laser number in hex, two digits a character.
    Public Declare Function GetInfo_ADM Lib "scapi_ope.dll" (ByVal card_type As Integer, ByVal version As String, _
                                                             ByRef state As Integer, ByRef authorize_fp As Integer, _
                                                             ByVal laser_id As String, ByRef err_code As Integer) As Short

    ' SetRequired_FP(int card_type, int lang, int fp, int* err_code)
    Public Declare Function SetRequired_FP Lib "scapi_ope.dll" (ByVal card_type As Integer, ByVal lang As Integer, _
                                                                ByVal fp As Integer, ByRef err_code As Integer) As Short

    ' Verify_PIN(int card_type, int pin_no, int lang, int* try_remain, int* err_code)
    ' err_code 1001 : the PIN is wrong, try_remain tells the tries left.
    Public Declare Function Verify_PIN Lib "scapi_ope.dll" (ByVal card_type As Integer, ByVal pin_no As Integer, _
                                                            ByVal lang As Integer, ByRef try_remain As Integer, _
                                                            ByRef err_code As Integer) As Short

#End Region

    Public m_card_type As Integer
    Public m_atr As String = ""
    Public m_atr_len As Integer
    Public m_share_data As String = ""

    ''' <summary>
    ''' The form whose txtOut shows the output. Without one, as when the HardwareAgent runs the
    ''' steps, the lines go to the console.
    ''' </summary>
    Friend frmCurrent As FrmSMC

    Public Sub OutPutLine1(ByVal str As String)
        If frmCurrent Is Nothing Then
            Console.WriteLine(str)
        Else
            frmCurrent.txtOut.AppendText(str & vbCrLf)
        End If
    End Sub

    Public Sub OutPutLine2(ByVal str As String)
        OutPutLine1(str)
    End Sub

    Public Sub error_text(ByVal func_name As String, ByVal rc As Short, ByVal err_code As Integer)
        OutPutLine2("  " & func_name.Trim & " ERROR : rc=" & rc & " err_code=" & err_code)
    End Sub

    Public Function cardType(ByVal card_type As Integer) As String
        Select Case card_type
            Case 1
                cardType = "THAI ID CARD"
            Case Else
                cardType = "UNKNOWN (" & card_type & ")"
        End Select
    End Function

    ''' <summary>
    ''' Turns hex pairs into their characters, "414231" gives "AB1", and stops at the first pair
    ''' that is not hex.
    ''' </summary>
    Public Sub StrHexToCharCode(ByVal hex_str As String, ByRef char_str As String)
        Dim i As Integer
        Dim code As Integer
        Dim pair As String

        char_str = ""
        hex_str = Trim(hex_str)
        For i = 1 To Len(hex_str) - 1 Step 2
            pair = Mid(hex_str, i, 2)
            If Not Integer.TryParse(pair, Globalization.NumberStyles.HexNumber, Nothing, code) Then
                Exit For
            End If
            char_str &= Chr(code)
        Next
    End Sub

End Module
