Public Module CallWebService

#Region "The Security Authorization Service Dynamic-Link library"
    ''' <summary>
    ''' These key ids are Short and widen to Integer when passed as key_id.
    ''' </summary>
    Public Const SAS_INT_AUTH_RMACKEY_ADMIN As Short = 0      ' My VDN Administrator
    Public Const SAS_INT_AUTH_FPKEY_ADMIN As Short = 1        ' VDN Administrator
    Public Const SAS_INT_AUTH_FPKEY_MOI As Short = 2          ' Ministry of Interior Information Office
    Public Const SAS_INT_AUTH_FPKEY_HTH As Short = 3          ' Ministry of Public Health
    Public Const SAS_INT_AUTH_FPKEY_MOI2 As Short = 4         ' Ministry of Interior Provincial Administration Department
    Public Const SAS_INT_AUTH_FPKEY_MOI3 As Short = 5         ' Ministry of Interior Department of Local Administration
    Public Const SAS_INT_AUTH_FPKEY_MOI4 As Short = 6         ' Ministry of Interior Department of Lands
    Public Const SAS_INT_AUTH_FPKEY_WVOT As Short = 7         ' Votes counting center for national election
    Public Const SAS_INT_AUTH_FPKEY_MOD As Short = 8          ' Ministry of Defence
    Public Const SAS_INT_AUTH_FPKEY_MOA As Short = 9          ' Ministry of Agriculture and Cooperatives Agricultural Extension Department
    Public Const SAS_INT_AUTH_FPKEY_NHSO As Short = 10         ' National Health Security Office

    Public Const MAC_LENGTH As Short = 4
#End Region

#Region "Merge Smart Card Service"

    ' EnvelopeGMSx(int key_id, const BYTE* cryptogram, int cryptogram_len, BYTE* request, int* request_len)

    'Return value : Failure status.

    'SAS_ERROR_NO_ERROR:No error.

    'Domain-specific error codes:

    'SAS_ERROR_NOT_PATIENT_SC_AUTHEN_REQUIRED : A response to the request was not received because a digital signature from the patient's Smart Card was required.

    'SAS_ERROR_DONOT_REACH_TRUSTED_TIMESTAMP : A response to the request was not received because it might connect to the Trusted Timestamp Server.

    'SAS_ERROR_UNRECOGNIZED_IDENTITY_AT_TIMESTAMP : A response to the request was not received because the identity could not be recognized at the Trusted Timestamp Server.


    ' Output parameter:

    'status : Failure status of the function.

    'request : Encapsulated cryptogram data.

    'On entry, specifies the length of the buffer for request data. You must have a minimum of 5500 bytes available 
    'On exit, specifies the total request length.


    Public Declare Function GetMatchStatus Lib "scapi_ope.dll" (ByVal req_type As Integer, ByVal req_mode As Integer, _
                                                             ByVal in_buf As String, ByVal in_size As Integer, _
                                                             ByVal out_buf As String, ByRef out_size As Integer, _
                                                             ByRef match_stt As Integer, _
                                                             ByRef status As Integer) _
                                                                                                         As Short

    ''' <summary>
    ''' Declare without Ansi or Unicode marshals strings as ANSI. The request string must already
    ''' hold request_len characters, since request_len on entry is the size of the buffer the DLL
    ''' writes into.
    ''' </summary>
    Public Declare Function EnvelopeGMSx Lib "scapi_ope.dll" (ByVal key_id As Integer, ByVal cryptogram As String, _
                                                     ByVal cryptogram_len As Integer, ByVal request As String, _
                                                     ByRef request_len As Integer, ByRef status As Integer) _
                                                                                                             As Short


#End Region

    ''' <summary>
    ''' One proxy per service. After InitWebService all four share a single cookie container.
    ''' </summary>
    Private clientCallWebService As New WebServiceSource.AuthenService.AuthenRenlanexService
    Private house_service As New WebServiceSource.HouseService.HOUSEService
    Private pop_service As New WebServiceSource.PopService.POPService
    Private gov_service As New WebServiceSource.govservice.GovermentService

    Public Sub InitWebService()
        ' This callback is process-wide. Every HTTPS connection in the application, not only these
        ' services, is accepted only when validation reports no policy errors.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateServerCertificate
        ' InitWebService must run before RegisterWebService, so that cookies set during
        ' registration and confirmation are sent with every later query. Calling it again replaces
        ' the container and drops those cookies.
        clientCallWebService.CookieContainer = New System.Net.CookieContainer

        house_service.CookieContainer = clientCallWebService.CookieContainer
        pop_service.CookieContainer = clientCallWebService.CookieContainer
        gov_service.CookieContainer = clientCallWebService.CookieContainer
    End Sub

    Public Sub RegisterWebService(ByVal CIDx As String, ByVal PIDx As String)
        Dim rs As New WebServiceSource.AuthenService.RegisterServiceOut
        ' ULong.Parse rejects empty, fractional or non-digit text with FormatException and values
        ' above 18446744073709551615 with OverflowException. CIDx must not be Nothing.
        rs = clientCallWebService.RegisterService(CIDx.Trim, ULong.Parse(PIDx))
        If (rs.IsError) Then
            MessageBox.Show("Web Service ไม่พร้อมให้บริการในขณะนี้")
            rc = -1
        Else
            m_random_str = rs.Random
            ' On success rs.Random must not be Nothing, or reading Length throws
            ' NullReferenceException. On error both random-string fields keep their previous
            ' values.
            m_random_str_len = rs.Random.Length
        End If

    End Sub

    ''' <summary>
    ''' Reflects only the service's IsError flag. A transport or SOAP failure is not caught and
    ''' propagates to the caller.
    ''' </summary>
    Public Function AuthenWebService(ByVal Envelope_Data As String) As Boolean
        Dim rs As New WebServiceSource.AuthenService.AuthenConfirmOut
        rs = clientCallWebService.AuthenConfirm(Envelope_Data)
        If (rs.IsError) Then
            Return False
        Else
            Return True
        End If

    End Function

    Public Function GetPOPInfoByPID_x(ByVal pids As String) As WebServiceSource.PopService.PopDataOut
        ' The PID is passed on as text unchanged, while GetChangePop_x and GetRelocation_x convert
        ' it to a number first.
        Return (pop_service.GetPOPInfoByPID(pids))
    End Function

    Public Function GetAPOPInfoByPID_x(ByVal pids As String) As WebServiceSource.PopService.PopDataOut
        Return (pop_service.GetAPOPInfoByPID(pids))
    End Function

    Public Function GetPopInHouse_x(ByVal hids As String) As WebServiceSource.HouseService.ListPopInHouseDataOut
        Return (house_service.GetPopInHouse(hids))
    End Function

    Public Function GetHouseByHID_x(ByVal hids As String) As WebServiceSource.HouseService.HouseDataOut
        Return (house_service.GetHouseByHID(hids))
    End Function

    Public Function GetChangePop_x(ByVal pids As String) As WebServiceSource.PopService.ListChanpopDataOut
        ' Unlike ULong.Parse above, CULng accepts fractional text and rounds half to even: "12.5"
        ' gives 12 and "13.5" gives 14. Negative or non-numeric text throws.
        Return (pop_service.GetChangePOP(CULng(pids)))
    End Function

    Public Function GetRelocation_x(ByVal pids As String) As WebServiceSource.PopService.ListRelocationDataOut
        Return (pop_service.GetReLocation(CULng(pids)))
    End Function


    Public Function Getlistemp_x(ByVal pids As String, ByVal months As String, ByVal years As String) As WebServiceSource.govservice.DataModel
        Return (gov_service.ListEmployeeData(pids, months, years))
    End Function

    Public Function Getdetailemp_x(ByVal pids As String, ByVal years As String) As WebServiceSource.govservice.DetailEmployee
        ' CInt throws on non-numeric years and rounds fractions half to even, as CULng does above.
        Return (gov_service.DetailEmployeeData(pids, CInt(years)))
    End Function

    Private Function ValidateServerCertificate(ByVal se As Object,
                                               ByVal cert As System.Security.Cryptography.X509Certificates.X509Certificate,
                                               ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain,
                                               ByVal sslerror As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslerror = System.Net.Security.SslPolicyErrors.None
    End Function

End Module
