''' <summary>
''' Drives a smart-card reader step by step and logs each step through OutPutLine1/OutPutLine2,
''' keeping every result in the module's public fields so that later steps can use it. A typical run
''' lists the readers, opens one (which also records the ATR), and reads CID and PID from applets
''' selected by hex identifiers. It then asks the web service for a random, has the card turn that
''' random into a cryptogram, wraps the cryptogram into an envelope, and hands the envelope back to
''' the web service. Each card call leaves its return code in rc and its detail in err_code or
''' status. Many failures also call close_reader, so the reader must be opened again before any
''' further card call.
''' </summary>
Public Module RND_Webservice
    ''' <summary>
    ''' rc holds the return code of the most recent card call, with 0 meaning success. Several
    ''' routines also set it to -1 so that a caller can see a logical failure even when no call
    ''' failed.
    ''' </summary>
    Public rc As Short
    Public err_code As Integer
    Public status As Integer
    Public reader_name As String
    Public LangThai As Integer = 0
    Public LangEng As Integer = 1
    Public m_authorize_fp As Integer
    Public m_adm_status As Integer
    Public m_adm_version As String
    Public m_laser_id As String
    Public m_fp_option As Integer
    Public m_atr_str As String
    Public m_atr_str_len As Integer
    Public PID As String
    Public m_pid_str_len As Integer
    Public CID As String
    Public m_cid_str As String
    Public m_cid_str_len As Integer

    ''' <summary>
    ''' These string and length pairs carry data between steps: request_random shows the random,
    ''' Get_MatchStatus needs a random length above 0 and fills the cryptogram, and envelope_gms
    ''' needs a cryptogram length above 0 and fills the envelope.
    ''' </summary>
    Public m_int_key_id As Integer
    Public m_random_str As String
    Public m_random_str_len As Integer
    Public m_cryptogram_str As String
    Public m_cryptogram_str_len As Integer
    Public m_xxx_str As String
    Public m_xxx_str_len As Integer
    Public m_envelope_str As String
    Public m_envelope_str_len As Integer


    Public Sub close_reader()
        Dim result As String = "<-CLOSE READER->"

        'call function
        OutPutLine1(result)
        CloseReader()


    End Sub

    Public Sub list_reader_x()
        Dim reader_cnt As Short
        Dim cnt As Integer
        Dim reader_all As String
        Dim reader_len_all As Integer
        Dim reader_len As Short
        Dim str As String

        'call function
        str = "<-LIST READER->"
        OutPutLine1(str)

        ' The native call writes into this buffer, so it is pre-sized to 1000 spaces rather than
        ' left empty.
        reader_all = New String(" ", 1000)
        rc = List_Reader(reader_all, err_code)

        If rc <> 0 Then
            error_text("List_Reader", rc, err_code)
            Exit Sub
        End If

        ' Trimming drops the unused padding, so the loop only walks the part the call actually
        ' wrote.
        reader_len_all = Len(Trim(reader_all))

        ' Mid is 1-based, so parsing starts at 1. Each entry is a two-digit length followed by
        ' that many name characters. For "05Alpha07Reader2" the loop reads "Alpha" and sets cnt to
        ' 8, then reads "Reader2" and sets cnt to 17, which stops the loop at the trimmed length
        ' of 16.
        cnt = 1
        reader_cnt = 0
        reader_name = New String(" ", 1000)

        ' reader_name is overwritten on each pass, so after the loop it holds the last reader
        ' listed, and open_reader_x then uses that name.
        Do While cnt < reader_len_all
            reader_len = CShort(Mid(reader_all, cnt, 2))
            reader_name = Mid(reader_all, cnt + 2, reader_len)
            reader_cnt = reader_cnt + 1
            str = "  " & CStr(reader_cnt).Trim & ":[" & reader_name.Trim & "]"
            OutPutLine2(str)
            cnt = cnt + reader_len + 2
        Loop

        str = "..SUCCESS.."
        OutPutLine2(str)

    End Sub

    Public Sub open_reader_x()
        Dim result As String

        'call function
        result = "<-OPEN READER->"
        OutPutLine1(result)
        ' An empty name is only reported as meaning the first reader here. The name is still
        ' passed unchanged to Open_Reader, which fills m_card_type for every later card call.
        If reader_name = "" Then
            result = "  READER NAME = FIRST READER"
            OutPutLine2(result)
        Else
            result = "  READER NAME = " & reader_name
            OutPutLine2(result)
        End If

        rc = Open_Reader(reader_name, m_card_type, err_code)
        If rc <> 0 Then
            error_text("Open_Reader", rc, err_code)
            Exit Sub
        End If

        result = "  CARD TYPE = " & cardType(m_card_type)
        OutPutLine2(result)

        result = "..SUCCESS.."
        OutPutLine2(result)

        'call function
        get_atr()
    End Sub

    Public Sub GetCard_CID()
        Dim name_th As String
        Dim name_en As String
        Dim birth_day As String
        Dim sex As String
        Dim addr As String

        Dim offset As Integer
        Dim id_length As Integer

        Dim str_date As String
        Dim laser_id As String
        Dim str As String

        str = "<-GET CARD INFO->"
        OutPutLine1(str)

        ' Each output argument is given a 20-space buffer for GetCardInfo to write into. Only the
        ' CID is used afterwards.
        CID = New String(" ", 20)
        name_th = New String(" ", 20)
        name_en = New String(" ", 20)
        birth_day = New String(" ", 20)
        addr = New String(" ", 20)
        rc = GetCardInfo(CID, name_th, name_en, birth_day, addr, status)

        ' Every failure in this chain closes the reader and skips the remaining steps. The nesting
        ' means the ADM query runs only when the CID was read and the applet was selected.
        If rc <> 0 Then
            error_text("GetCardInfo", rc, status)
            close_reader()
        Else
            m_cid_str_len = 16 '13
            m_cid_str = Trim(CID)

            ''string display
            str = "  CID : " & Trim(CID)
            OutPutLine1(str)

            str = " "
            OutPutLine2(str)

            str = "<-GET ADM STAUS->"
            OutPutLine1(str)

            str = "  SELECT APPLET : ADM"
            OutPutLine2(str)

            rc = Select_Applet("A000000084060002", err_code)
            If rc <> 0 Then
                error_text("    Select_Applet()", rc, err_code)
                close_reader()
            Else
                sex = Space(5)
                str_date = Space(5 * 6 + 3)
                str = "  GET ADM INFO"
                OutPutLine2(str)
                ' The arguments are filled in the same positions that get_adm_info uses for
                ' version, state, authorize flag and laser id. The last one is a 33-character
                ' buffer that StrHexToCharCode converts into the 16-character laser_id.
                rc = GetInfo_ADM(m_card_type, sex, offset, id_length, str_date, err_code)
                If rc <> 0 Then
                    error_text("    GetInfo_ADM()", rc, err_code)
                    close_reader()
                Else

                    laser_id = Space(16)
                    StrHexToCharCode(str_date, laser_id)
                    ' The laser number is shown as characters 1-3, 4-10 and 11-12 joined by
                    ' dashes, so "ABC1234567DE" is displayed as "ABC-1234567-DE".
                    str = "  LASER NUMBER : " & Mid(LTrim(laser_id), 1, 3) & "-" & Mid(LTrim(laser_id), 4, 7) & "-" & Mid(LTrim(laser_id), 11, 2)
                    OutPutLine1(str)

                    str = "..SUCCESS.."
                    OutPutLine1(str)
                End If
            End If

        End If

    End Sub

    Public Sub get_pid()
        Dim str As String
        Dim folder As Integer
        Dim file_id As String
        Dim offset As Integer
        Dim len_data As Integer

        str = "A000000054480001"
        rc = Select_Applet(Trim(str), err_code)
        If rc <> 0 Then
            error_text("  Select_Applet", rc, err_code)
            Exit Sub
        End If

        folder = 0
        ' This reads 13 bytes starting at offset 4 in folder 0 of the selected applet. The receive
        ' buffer is 6 characters longer than that, and trimming removes the padding that is left
        ' over.
        offset = 4
        len_data = 13
        file_id = New String(" ", len_data + 6)
        rc = Read_Data(m_card_type, folder, offset, len_data, file_id, err_code)
        If rc <> 0 Then
            error_text("  Read_Data()", rc, err_code)
            Exit Sub
        End If

        PID = file_id.Trim()

        str = "<-GET PID->"
        OutPutLine1(str)

        str = "  PID = " & PID
        OutPutLine2(str)

        str = "..SUCCESS.."
        OutPutLine2(str)

    End Sub

    Public Sub get_atr()
        Dim result As String

        result = "<-GET ATR->"
        OutPutLine1(result)

        ' The ATR and its length come from m_atr and m_atr_len, and are copied into this module's
        ' fields for later use and display.
        m_atr_str = m_atr
        m_atr_str_len = m_atr_len

        result = "  ATR=" & Trim(m_atr_str)
        OutPutLine2(result)

        result = "..SUCCESS.."
        OutPutLine2(result)

    End Sub

    Public Sub request_random()
        Dim result As String

        result = "<-REQUEST RANDOM FROM Web Service->"
        OutPutLine1(result)

        ' This needs CID and PID to be filled first, by GetCard_CID and get_pid. The random shown
        ' is whatever m_random_str holds after registration; nothing here checks it.
        InitWebService()
        RegisterWebService(CID, PID)

        result = "  RANDOM :" & m_random_str
        OutPutLine2(result)

        result = "..SUCCESS.."
        OutPutLine2(result)

    End Sub

    Public Sub set_required_fp()
        Dim lang As Integer = 0
        Dim result As String

        result = "<-SET REQUIRED FP->"
        OutPutLine1(result)

        result = "  [SCPAI] SELECT APPLET : ADM"
        OutPutLine2(result)

        rc = Select_Applet("A000000084060002", err_code)
        If rc <> 0 Then
            error_text("    Select_Applet()", rc, err_code)
            close_reader()
            Exit Sub
        End If

        result = "  SET REQUIRED FP"
        OutPutLine2(result)

        ' lang is always 0 here, and the third argument is fixed at 0.
        rc = SetRequired_FP(m_card_type, lang, 0, err_code)
        If rc <> 0 Then
            error_text("    SetRequired_FP", rc, err_code)
            close_reader()
            Exit Sub
        End If

        result = "..SUCCESS.."
        OutPutLine2(result)

    End Sub

    Public Sub verify_pin2()
        Dim result As String
        Dim remain_pin_2 As Integer

        result = "<-VERIFY PIN2->"
        OutPutLine1(result)

        '    '//---[ SCAPI ACTION ]----------------------------------------------
        result = "  [SCPAI] VERIFY PIN : PIN2"
        OutPutLine2(result)

        ' On failure the reader is not closed, unlike most other routines, so a retry can follow
        ' straight away.
        rc = Verify_PIN(m_card_type, 1, 0, remain_pin_2, err_code)
        If rc <> 0 Then
            ' err_code 1001 is handled as a wrong PIN: the remaining try count is shown both in a
            ' message box and in the log. Any other code goes to error_text.
            If err_code = 1001 Then
                MsgBox("PIN2 incorrect : try remain=" & remain_pin_2.ToString)
                result = "  !!PIN2 incorrect : try remain=" & remain_pin_2.ToString
                OutPutLine2(result)

            Else
                error_text("  Verify_PIN()", rc, err_code)
            End If
            Exit Sub
        Else
            result = "  PIN2 correct"
            OutPutLine2(result)
            result = "..SUCCESS.."
            OutPutLine2(result)
        End If
    End Sub

    Public Sub Get_MatchStatus()
        Dim des As Integer
        Dim fid As String
        Dim match_type As Integer
        Dim match_status As Integer
        Dim folder As String
        Dim result As String

        ' The key id is set before any card call, so envelope_gms uses 1 even if this routine
        ' fails later.
        m_int_key_id = 1

        fid = "A000000084060002"
        folder = "ADM"
        result = "<-SELECT APPLET : " & folder & "->"
        OutPutLine1(result)

        rc = Select_Applet(fid, err_code)
        If rc <> 0 Then
            error_text("  Select_Applet", rc, err_code)
            close_reader()
            Exit Sub
        End If

        result = "<-GET MATCH STATUS->"
        OutPutLine1(result)

        match_type = 1
        des = 0
        ' Without a random from request_random there is nothing to send to the card, so this
        ' returns before GetMatchStatus.
        If m_random_str_len <= 0 Then
            result = "  No random"
            OutPutLine2(result)
            Return
        End If
        ' The cryptogram buffer is pre-sized to 5000 spaces for the card call to write into.
        ' m_cryptogram_str_len receives its length, which envelope_gms checks.
        m_cryptogram_str = New String(" ", 5000)
        rc = GetMatchStatus(match_type, des, m_random_str, m_random_str_len, m_cryptogram_str, m_cryptogram_str_len, match_status, err_code)
        If rc <> 0 Then
            error_text("GetMatch_Status", rc, err_code)
            Exit Sub
        Else
            ' Only status 1 keeps rc at the call's 0 and shows a cryptogram. Statuses 2, 0 and any
            ' other value set rc to -1, yet the success line below is still logged.
            Select Case match_status
                Case 1
                    result = "  MATCH STATUS = MATCH"
                    OutPutLine2(result)
                    result = "  CRYPTOGRAM"
                    OutPutLine2(result)
                    result = "  " & m_cryptogram_str.Trim()
                    OutPutLine2(result)
                Case 2
                    result = "  MATCH STATUS = MATCHED"
                    OutPutLine2(result)
                    rc = -1
                Case 0
                    result = "  MATCH STATUS = NOT MATCH"
                    OutPutLine2(result)
                    rc = -1
                Case Else
                    result = "  MATCH STATUS = NOT MATCH"
                    OutPutLine2(result)
                    rc = -1
            End Select
            result = "..SUCCESS.."
            OutPutLine2(result)
        End If

    End Sub

    Public Sub envelope_gms()
        Dim result As String


        result = "<-ENVELOPE GM->"
        OutPutLine1(result)

        ' Without a cryptogram from Get_MatchStatus there is nothing to wrap, so the step ends
        ' here.
        If m_cryptogram_str_len <= 0 Then
            result = "  No cryptogram"
            OutPutLine2(result)
            Exit Sub
        End If

        result = "  INT AUTH KEY ID=" & m_int_key_id.ToString
        OutPutLine2(result)

        m_envelope_str = Space(5000)
        ' DoEvents lets pending window messages, such as the log lines just written, be processed
        ' before the envelope call runs.
        Application.DoEvents()

        ' The envelope is written into the 5000-space buffer along with its length. The status
        ' argument is not checked afterwards.
        EnvelopeGMSx(m_int_key_id, m_cryptogram_str, m_cryptogram_str_len, m_envelope_str, m_envelope_str_len, status)

        result = "  ENVELOPE : " & m_envelope_str.Trim()
        OutPutLine2(result)

        result = "..SUCCESS.."
        OutPutLine2(result)

    End Sub

    Public Sub AuthenWebService_x()
        Dim bVerify As Boolean
        Dim result As String

        result = "<-VERIFY Authen Web Service->"
        OutPutLine1(result)

        ' The envelope from envelope_gms is sent as is. A False result is turned into rc = -1 for
        ' the caller.
        bVerify = AuthenWebService(m_envelope_str)

        If bVerify = False Then
            result = "  No Authen Data"
            OutPutLine2(result)
            rc = -1
            Exit Sub
        Else
            result = "  Authen User Connection"
            OutPutLine2(result)
        End If

        result = "..SUCCESS.."
        OutPutLine2(result)

    End Sub

    Public Sub get_adm_info()
        Dim result As String

        result = "<-GET ADM INFO->"
        OutPutLine1(result)

        result = "  SELECT APPLET : ADM"
        OutPutLine2(result)

        rc = Select_Applet("A000000084060002", err_code)
        If rc <> 0 Then
            error_text("    Select_Applet()", rc, err_code)
            close_reader()
            Exit Sub
        End If

        result = "  GET ADM INFO"
        OutPutLine2(result)

        ' The buffers are 5 characters for the version and 33 for the laser id, the same sizes
        ' that GetCard_CID uses for this call.
        m_adm_version = Space(5)
        m_laser_id = Space(5 * 6 + 3)
        rc = GetInfo_ADM(m_card_type, m_adm_version, m_adm_status, m_authorize_fp, m_laser_id, err_code)
        If rc <> 0 Then
            error_text("    GetInfo_ADM()", rc, err_code)
            close_reader()
            Exit Sub
        End If

        result = "  LASER ID : " & Trim(m_laser_id)
        OutPutLine2(result)

        result = "  ADM VERSION : " & Trim(m_adm_version)
        OutPutLine2(result)

        result = "  ADM STATE : " & Trim(m_adm_status)
        OutPutLine2(result)

        ' An authorize flag of 0 is shown as FP and 1 as PIN. Any other value prints no line.
        Select Case m_authorize_fp
            Case 0
                result = "  AUTHORIZE PIN2 : FP"
                OutPutLine2(result)
            Case 1
                result = "  AUTHORIZE PIN2 : PIN"
                OutPutLine2(result)
        End Select

        result = "  SHARE DATA : " & m_share_data
        OutPutLine2(result)

        result = "..SUCCESS.."
        OutPutLine2(result)

    End Sub

    ''' <summary>
    ''' dataBuf is read as year, month and day (yyyyMMdd) and must be at least 8 characters long, or
    ''' Substring throws. Because it is ByRef, the caller's string is replaced by the formatted
    ''' result, which is also returned.
    ''' </summary>
    Public Function getDataDate(ByVal lang As Integer, ByRef dataBuf As String) As String
        Dim mStr As String
        Dim mMonthStr As String
        Dim mLaengMonth As String
        Dim year As String


        year = dataBuf.Substring(0, 4)
        mLaengMonth = dataBuf.Substring(4, 2)
        mStr = dataBuf.Substring(6, 2)
        mMonthStr = Space(20)
        ' For lang 0 the year is kept as given. For any lang other than 0 or 1, mMonthStr stays at
        ' 20 spaces.
        If lang = 0 Then
            Select Case Trim$(mLaengMonth)
                Case "01"
                    mMonthStr = "  Á.¤. "
                Case "02"
                    mMonthStr = "  ¡.¾. "
                Case "03"
                    mMonthStr = "  ÁÕ.¤. "
                Case "04"
                    mMonthStr = "  àÁ.Â. "
                Case "05"
                    mMonthStr = "  ¾.¤. "
                Case "06"
                    mMonthStr = "  ÁÔ.Â. "
                Case "07"
                    mMonthStr = "  ¡.¤. "
                Case "08"
                    mMonthStr = "  Ê.¤. "
                Case "09"
                    mMonthStr = "  ¡.Â. "
                Case "10"
                    mMonthStr = "  µ.¤. "
                Case "11"
                    mMonthStr = "  ¾.Â. "
                Case "12"
                    mMonthStr = "  ¸.¤. "
                Case Else
                    mMonthStr = "  "
            End Select
        ElseIf lang = 1 Then

            Select Case mLaengMonth
                Case "01"
                    mMonthStr = "Jan."
                Case "02"
                    mMonthStr = "Feb."
                Case "03"
                    mMonthStr = "Mar."
                Case "04"
                    mMonthStr = "Apr."
                Case "05"
                    mMonthStr = "May."
                Case "06"
                    mMonthStr = "Jun."
                Case "07"
                    mMonthStr = "Jul."
                Case "08"
                    mMonthStr = "Aug."
                Case "09"
                    mMonthStr = "Sep."
                Case "10"
                    mMonthStr = "Oct."
                Case "11"
                    mMonthStr = "Nov."
                Case "12"
                    mMonthStr = "Dec."
                Case Else
                    mMonthStr = "  "
            End Select
            ' For lang 1, "25670315" becomes year 2567 - 543 = 2024, month "Mar." and day "15",
            ' giving "15 Mar. 2024".
            year = "" & CInt(year) - 543
        End If
        dataBuf = mStr & " " & mMonthStr & " " & year
        Return dataBuf
    End Function

End Module
