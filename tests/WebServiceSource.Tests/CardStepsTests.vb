Imports WebServiceSource

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' FrmSMC's card steps on the scapi_ope stand-in, clicked as the operator clicks them.
''' </summary>
Public Class CardStepsTests

    ''' <summary>
    ''' Shows the form so the button states and txtOut read by the tests belong to a live window;
    ''' each caller disposes it through Using.
    ''' </summary>
    Private Function OpenForm() As FrmSMC
        Dim frm As New FrmSMC
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Clicks in the given order and returns all of txtOut, which still holds the output of earlier
    ''' clicks; PerformClick raises no Click on a disabled button, so a step left disabled by an
    ''' earlier failure adds nothing.
    ''' </summary>
    Private Function Clicks(frm As FrmSMC, ParamArray buttons() As Button) As String
        For Each b In buttons
            b.PerformClick()
        Next
        Return frm.txtOut.Text
    End Function

    <Fact>
    Public Sub ListReader_KeepsTheLastReaderAndEnablesOpen()
        UseCard()
        Using frm = OpenForm()
            Dim out = Clicks(frm, frm.cmdListReader)
            Assert.Contains("1:[ACS ACR39U 0]", out)
            Assert.Contains("2:[Gemalto PC Twin Reader 1]", out)
            ' The default card file lists two readers, and the last one listed is the one expected
            ' to be left in reader_name.
            Assert.Equal("Gemalto PC Twin Reader 1", reader_name)
            Assert.True(frm.cmdOpenReader.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ListReader_WithoutCardFile_ReportsTheErrorAndStops()
        UseCard()
        ' UseCard has just pointed SMARTCARD_FILE at the temp card file; this overrides it with a
        ' path that cannot be read, and the next UseCard sets it back.
        Environment.SetEnvironmentVariable("SMARTCARD_FILE", "/nonexistent/card.txt")
        Using frm = OpenForm()
            Dim out = Clicks(frm, frm.cmdListReader)
            Assert.Contains("List_Reader ERROR : rc=-1 err_code=1", out)
            Assert.False(frm.cmdOpenReader.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OpenReader_ShowsCardTypeAndAtr()
        UseCard()
        Using frm = OpenForm()
            Dim out = Clicks(frm, frm.cmdListReader, frm.cmdOpenReader)
            Assert.Contains("READER NAME = Gemalto PC Twin Reader 1", out)
            Assert.Contains("CARD TYPE = THAI ID CARD", out)
            Assert.Contains("<-GET ATR->", out)
            Assert.True(frm.cmdGetATR.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OpenReader_UnknownReaderOrNoCard_Fails()
        UseCard()
        ' Checked without a form: a name absent from the readers list is expected to give err_code
        ' 2.
        reader_name = "Other Reader"
        open_reader_x()
        Assert.Equal(2, err_code)
        ' Nothing drops the pid key from the written card file, and Open_Reader is then expected
        ' to fail with err_code 3.
        UseCard("pid", Nothing)
        Using frm = OpenForm()
            Dim out = Clicks(frm, frm.cmdListReader, frm.cmdOpenReader)
            Assert.Contains("Open_Reader ERROR : rc=-1 err_code=3", out)
            Assert.False(frm.cmdGetATR.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub GetPidAndCid_ShowPidCidAndLaserNumber()
        UseCard()
        Using frm = OpenForm()
            Dim out = Clicks(frm, frm.cmdListReader, frm.cmdOpenReader, frm.cmdGetATR)
            Assert.Contains("PID = 1101700203451", out)
            Assert.True(frm.cmdGetCID.Enabled)
            out = Clicks(frm, frm.cmdGetCID)
            Assert.Contains("CID : 0123456789ABCDEF", out)
            Assert.Contains("LASER NUMBER : JT1-1234567-89", out)
            Assert.True(frm.cmdReqRandom.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CloseReader_DisablesTheStepsAndTheCardAnswersNoMore()
        UseCard()
        Using frm = OpenForm()
            ' Every step up to the CID runs first, so each button checked below was enabled before
            ' the close.
            Clicks(frm, frm.cmdListReader, frm.cmdOpenReader, frm.cmdGetATR, frm.cmdGetCID)
            Dim out = Clicks(frm, frm.cmdCloseReader)
            Assert.Contains("<-CLOSE READER->", out)
            Assert.False(frm.cmdGetATR.Enabled)
            Assert.False(frm.cmdGetCID.Enabled)
            Assert.False(frm.cmdReqRandom.Enabled)
            ' Calling get_pid directly shows the card itself is closed, not only the buttons.
            get_pid()
            Assert.Equal(4, err_code)
        End Using
    End Sub

    <Fact>
    Public Sub StrHexToCharCode_StopsAtTheFirstPairThatIsNotHex()
        ' Pre-filled with spaces to show the result is reset, not appended to. "4142 " is trimmed
        ' and gives "AB"; in "41ZZ42" the pair ZZ fails to parse, so the loop exits and 42 is
        ' never read.
        Dim laser As String = Space(16)
        StrHexToCharCode("4142 ", laser)
        Assert.Equal("AB", laser)
        StrHexToCharCode("41ZZ42", laser)
        Assert.Equal("A", laser)
    End Sub

    ''' <summary>
    ''' Opens and reads the card without a form, failing the test at once unless get_pid returned rc
    ''' 0.
    ''' </summary>
    Private Sub OpenCard()
        reader_name = ""
        open_reader_x()
        get_pid()
        Assert.Equal(0, rc)
    End Sub

    <Fact>
    Public Sub GetAdmInfo_ShowsLaserVersionStateAndAuthorize()
        ' Only authorize changes; version, state and laser are the TestCard.Card defaults,
        ' expected back unchanged.
        UseCard("authorize", "0")
        OpenCard()
        get_adm_info()
        Assert.Equal(0, rc)
        Assert.Equal(0, m_authorize_fp)
        Assert.Equal("0103", m_adm_version.Trim())
        Assert.Equal(1, m_adm_status)
        Assert.Equal("4A5431313233343536373839", m_laser_id.Trim())
        set_required_fp()
        Assert.Equal(0, rc)
    End Sub

    <Fact>
    Public Sub VerifyPin2_CorrectThenWrongCountsTheTriesDown()
        UseCard()
        OpenCard()
        verify_pin2()
        Assert.Equal(0, rc)
        ' UseCard closes the reader and rewrites the file, so the card is opened again;
        ' CloseDialogs dismisses the message boxes the wrong PIN brings up, and each failed try
        ' adds one to Messages, which UseCard cleared.
        UseCard("pin2", "wrong")
        CloseDialogs()
        OpenCard()
        verify_pin2()
        Assert.NotEqual(0, rc)
        Assert.Equal(1001, err_code)
        verify_pin2()
        Assert.Equal(2, Messages.Count)
    End Sub

    <Fact>
    Public Sub GetMatchStatus_MatchGivesTheCryptogramAndEnvelope()
        UseCard()
        OpenCard()
        ' Set by hand in place of a server random; UseCard zeroed the length, so it is set too.
        ' Eight characters match the X8 form of DopaServer.Cryptogram, and "1:" plus it is what
        ' AuthenConfirm accepts.
        m_random_str = "RANDOM-0001"
        m_random_str_len = m_random_str.Length
        Get_MatchStatus()
        Assert.Equal(0, rc)
        Assert.Equal(8, m_cryptogram_str_len)
        envelope_gms()
        Assert.Equal("1:" & m_cryptogram_str.Trim(), m_envelope_str.Trim())
    End Sub

    <Fact>
    Public Sub GetMatchStatus_OtherStatesOrNoRandomStop()
        ' With match state 2 and no random, rc is 0 but no cryptogram is made; adding a random
        ' then gives rc -1.
        UseCard("match", "2")
        OpenCard()
        Get_MatchStatus()
        Assert.Equal(0, rc)
        Assert.Equal(0, m_cryptogram_str_len)
        m_random_str = "RANDOM-0001"
        m_random_str_len = m_random_str.Length
        Get_MatchStatus()
        Assert.Equal(-1, rc)
        ' UseCard zeroed the length but m_random_str still holds the earlier random, so only its
        ' length is restored.
        UseCard("match", "0")
        OpenCard()
        m_random_str_len = m_random_str.Length
        Get_MatchStatus()
        Assert.Equal(-1, rc)
        m_envelope_str = Nothing
        envelope_gms()
        Assert.Null(m_envelope_str)
    End Sub

End Class
