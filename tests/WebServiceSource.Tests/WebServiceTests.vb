Imports WebServiceSource

''' <summary>
''' Sign-in and the lookups of Frmresult through the DOPA stand-in, which tests/run.sh points the
''' service URLs at (127.0.0.1:8732, in WebServiceSource.exe.config).
''' </summary>
Public Class WebServiceTests

    ''' <summary>
    ''' Each lookup entry is keyed by the request's values joined by "/": ListEmployeeData by pid,
    ''' month and year as Lookup fills them, DetailEmployeeData by pid and year. The card entry
    ''' matches TestCard.Card's cid, pid and key, so registration finds it and the card's cryptogram
    ''' matches. GetChangePOP has DataCount 1 against two list entries, so a test can show the
    ''' output follows the count.
    ''' </summary>
    Private Const Data As String =
        "<dopa><card cid='0123456789ABCDEF' pid='1101700203451' key='card-key-1' />" &
        "<GetPOPInfoByPID key='1101700203451'><IsError>false</IsError><PID>1101700203451</PID><FirstName>สมชาย</FirstName><LastName>ใจดี</LastName><DateOfBirth>25300131</DateOfBirth><HouseID>10010001234</HouseID><FlagWorkers>1</FlagWorkers></GetPOPInfoByPID>" &
        "<GetAPOPInfoByPID key='1101700203451'><IsError>false</IsError><PID>1101700203451</PID><FirstName>John</FirstName><NationalityDescription>BRITISH</NationalityDescription></GetAPOPInfoByPID>" &
        "<GetChangePOP key='1101700203451'><IsError>false</IsError><DataCount>1</DataCount><DataList><ChanpopDataOut><TypeOfChange>NAME</TypeOfChange><OldData>A</OldData><NewData>B</NewData></ChanpopDataOut><ChanpopDataOut><TypeOfChange>EXTRA</TypeOfChange></ChanpopDataOut></DataList></GetChangePOP>" &
        "<GetReLocation key='1101700203451'><IsError>false</IsError><DataCount>2</DataCount><DataList><RelocationDataOut><HID_OLD>10010000001</HID_OLD><DATE_MOVE_IN>25500101</DATE_MOVE_IN></RelocationDataOut><RelocationDataOut><HID_OLD>10010000002</HID_OLD></RelocationDataOut></DataList></GetReLocation>" &
        "<GetHouseByHID key='10010001234'><IsError>false</IsError><Hid>10010001234</Hid><Address>99 Moo 1</Address><Rcode>1001</Rcode></GetHouseByHID>" &
        "<GetPopInHouse key='10010001234'><IsError>false</IsError><ListPopInHouse><PopInHouseDataOut><PID>1101700203451</PID><FirstLName>Somchai Jaidee</FirstLName><Age>39</Age></PopInHouseDataOut></ListPopInHouse></GetPopInHouse>" &
        "<ListEmployeeData key='1101700203451/12/2566'><office_name>District Office</office_name><total_officer>2</total_officer><isError>false</isError><active><Officer><pid>1101700203451</pid><real_name>Somchai</real_name><to_use>5</to_use></Officer></active><deactive><Officer><pid>1101700209999</pid><real_name>Somsri</real_name></Officer></deactive></ListEmployeeData>" &
        "<DetailEmployeeData key='1101700203451/2566'><isError>false</isError><Names>Somchai</Names><OfficeName>District Office</OfficeName><March>7</March></DetailEmployeeData></dopa>"

    ''' <summary>
    ''' Shared so the listener starts once for the whole class, though xunit builds a new instance
    ''' per test; it is never stopped, and its serving thread is a background thread.
    ''' </summary>
    Private Shared server As Net.HttpListener

    Public Sub New()
        If server Is Nothing Then
            Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "wss-dopa.xml")
            File.WriteAllText(path, Data)
            server = DopaStandIn.DopaServer.Start(path, 8732)
        End If
    End Sub

    ''' <summary>
    ''' Clicks every step from listing readers through internal authentication in order; each needs
    ''' the one before to have enabled it, so a failure leaves the later clicks without effect.
    ''' </summary>
    Private Function SignIn() As FrmSMC
        UseCard()
        Dim frm As New FrmSMC
        frm.Show()
        For Each b In {frm.cmdListReader, frm.cmdOpenReader, frm.cmdGetATR, frm.cmdGetCID, frm.cmdReqRandom,
                       frm.cmdGetAuthorize, frm.cmdVerifyPIN, frm.cmdGetMatchStatus, frm.cmdIntAuth}
            b.PerformClick()
        Next
        Return frm
    End Function

    Private Function Lookup(label As Label, Optional pid As String = "1101700203451") As String
        ' The My.Forms default instance, the same form for every lookup and test, so its inputs
        ' and output are reset on each call.
        Dim result = Global.WebServiceSource.My.MyProject.Forms.Frmresult
        result.pid_tb.Text = pid
        ' House lookups read hid_tb and the employee lookups month_tb and year_tb, whichever label
        ' is clicked.
        result.hid_tb.Text = "10010001234"
        result.month_tb.Text = "12"
        result.year_tb.Text = "2566"
        result.TextBox_out.Text = ""
        ' Label has no PerformClick, so the protected OnClick is invoked by reflection to raise
        ' its Click handler.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(label, {EventArgs.Empty})
        Return result.TextBox_out.Text
    End Function

    <Fact>
    Public Sub SignIn_RandomThenAuthen_OpensFrmresult()
        Using frm = SignIn()
            ' DopaServer builds the random from 16 characters of a Guid in N form, upper-cased,
            ' hence 16 hex digits.
            Assert.Matches("RANDOM :[0-9A-F]{16}", frm.txtOut.Text)
            Assert.Contains("Authen User Connection", frm.txtOut.Text)
            Assert.False(frm.Visible)
            Assert.True(Global.WebServiceSource.My.MyProject.Forms.Frmresult.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub RequestRandom_UnknownCard_ShowsTheMessageAndStops()
        ' A cid with no card entry makes RegisterService answer "Card not registered";
        ' CloseDialogs dismisses the message box that follows, the one message expected.
        UseCard("cid", "FFFF000000000000")
        CloseDialogs()
        Using frm As New FrmSMC
            frm.Show()
            For Each b In {frm.cmdListReader, frm.cmdOpenReader, frm.cmdGetATR, frm.cmdGetCID, frm.cmdReqRandom}
                b.PerformClick()
            Next
            Assert.Equal(-1, rc)
            Assert.Single(Messages)
            Assert.False(frm.Frame2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AuthenConfirm_WrongEnvelope_IsRefusedAndLookupsStayClosed()
        ' Done step by step without the form and without Get_MatchStatus, so this run makes no
        ' cryptogram and the confirm is expected to fail.
        UseCard()
        reader_name = ""
        open_reader_x()
        get_pid()
        GetCard_CID()
        request_random()
        AuthenWebService_x()
        Assert.Equal(-1, rc)
        ' A made-up envelope is refused too; whether the session is missing or not signed in,
        ' DopaServer answers a lookup with "Not signed in".
        Assert.False(AuthenWebService("1:00000000"))
        Dim pop = GetPOPInfoByPID_x("1101700203451")
        Assert.True(pop.IsError)
        Assert.Equal("Not signed in", pop.ErrorMessage)
    End Sub

    ''' <summary>
    ''' Each row names a Frmresult label and two lines its output must hold, in the "Name :value"
    ''' form.
    ''' </summary>
    <Theory>
    <InlineData("pidpop_lb", "FirstName :สมชาย", "HouseID :10010001234")>
    <InlineData("apap_lb", "FirstName :John", "NationalityDescription :BRITISH")>
    <InlineData("changepop_lb", "datacount :1", "NewData :B")>
    <InlineData("relocate_lb", "datacount :2", "HID_OLD :10010000002")>
    <InlineData("house_lb", "Address :99 Moo 1", "Rcode :1001")>
    <InlineData("hidpop_lb", "length :1", "FirstLName :Somchai Jaidee")>
    <InlineData("listemp_lb", "office_name :District Office", "deactive :1")>
    <InlineData("detailemp_lb", "OfficeName :District Office", "March :7")>
    Public Sub Lookup_FillsTheOutputFromTheService(label As String, first As String, second As String)
        Using SignIn()
            ' Searched by name through the whole control tree, since searchAllChildren is True;
            ' the first match is used.
            Dim out = Lookup(CType(Global.WebServiceSource.My.MyProject.Forms.Frmresult.Controls.Find(label, True)(0), Label))
            Assert.Contains(first, out)
            Assert.Contains(second, out)
        End Using
    End Sub

    <Fact>
    Public Sub Lookups_FollowDataCountAndShowServiceErrors()
        Using SignIn()
            Dim result = Global.WebServiceSource.My.MyProject.Forms.Frmresult
            Dim changes = Lookup(result.changepop_lb)
            Assert.Contains("TypeOfChange :NAME", changes)
            ' EXTRA is the list entry beyond DataCount 1, so its absence shows the output stops at
            ' the count.
            Assert.DoesNotContain("EXTRA", changes)
            ' A pid with no entry gets DopaServer's "No data for" text plus the key, shown like an
            ' ordinary result.
            Dim unknown = Lookup(result.pidpop_lb, "1101700200000")
            Assert.Contains("IsError :True", unknown)
            Assert.Contains("ErrorMessage :No data for 1101700200000", unknown)
            Dim apap = Lookup(result.apap_lb)
            ' Clicked directly rather than through Lookup, which would clear the box, to show the
            ' handler appends to existing text.
            result.TextBox_out.Text = "earlier" & Environment.NewLine
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(result.apap_lb, {EventArgs.Empty})
            Assert.StartsWith("earlier", result.TextBox_out.Text)
        End Using
    End Sub

End Class
