''' <summary>
''' Writes the card file that the scapi_ope stand-in reads (SMARTCARD_FILE), and closes the message
''' boxes that the steps show, keeping their text.
''' </summary>
Public Module TestCard

    Public ReadOnly Card As New Dictionary(Of String, String) From {
        {"readers", "ACS ACR39U 0;Gemalto PC Twin Reader 1"}, {"card_type", "1"},
        {"pid", "1101700203451"}, {"cid", "0123456789ABCDEF"}, {"name_en", "Mr. Somchai Jaidee"},
        {"birth", "25300131"}, {"adm_version", "0103"}, {"adm_state", "1"}, {"authorize", "1"},
        {"laser", "4A5431313233343536373839"}, {"pin2", "ok"}, {"pin2_tries", "3"}, {"match", "1"},
        {"key", "card-key-1"}}

    Public Messages As New List(Of String)

    Sub New()
        ' Mono's settings provider does not read the exe's config under the xunit host: apply
        ' the applicationSettings of WebServiceSource.exe.config that tests/run.sh wrote.
        Dim map As New Configuration.ExeConfigurationFileMap With {.ExeConfigFilename = GetType(Global.WebServiceSource.FrmSMC).Assembly.Location & ".config"}
        Dim config = Configuration.ConfigurationManager.OpenMappedExeConfiguration(map, Configuration.ConfigurationUserLevel.None)
        For Each setting As Configuration.SettingElement In CType(config.GetSection("applicationSettings/WebServiceSource.My.MySettings"), Configuration.ClientSettingsSection).Settings
            Global.WebServiceSource.My.MySettings.Default(setting.Name) = setting.Value.ValueXml.InnerText
        Next
    End Sub

    ''' <summary>Writes the card with the given keys changed; a value of Nothing leaves the key out.</summary>
    Public Sub UseCard(ParamArray changes() As String)
        Dim values As New Dictionary(Of String, String)(Card)
        For i = 0 To changes.Length - 1 Step 2
            If changes(i + 1) Is Nothing Then values.Remove(changes(i)) Else values(changes(i)) = changes(i + 1)
        Next
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "wss-card.txt")
        File.WriteAllLines(path, values.Select(Function(kv) kv.Key & "=" & kv.Value))
        Environment.SetEnvironmentVariable("SMARTCARD_FILE", path)
        WebServiceSource.CloseReader()
        WebServiceSource.m_random_str_len = 0
        WebServiceSource.m_cryptogram_str_len = 0
        Messages.Clear()
    End Sub

    Private WithEvents dialogTimer As Timer

    Public Sub CloseDialogs()
        If dialogTimer Is Nothing Then
            dialogTimer = New Timer With {.Interval = 200}
            dialogTimer.Start()
        End If
    End Sub

    Private Sub dialogTimer_Tick(sender As Object, e As EventArgs) Handles dialogTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name.Contains("MessageBox") Then
                Messages.Add(String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)) & f.Text)
                f.Close()
            End If
        Next
    End Sub

End Module
