#!/usr/bin/env bash
# Prints an exe config whose applicationSettings point WebServiceSource's service URLs at $1 and,
# when $2 is given, HardwareAgent's registry and log API addresses at $2.
base=$1 api=${2:-}
section='type="System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089" requirePermission="false"'
cat <<XML
<?xml version="1.0" encoding="utf-8"?>
<configuration>
  <configSections>
    <sectionGroup name="applicationSettings" type="System.Configuration.ApplicationSettingsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089">
      <section name="WebServiceSource.My.MySettings" $section />
      <section name="HardwareAgent.Properties.Settings" $section />
    </sectionGroup>
  </configSections>
  <applicationSettings>
    <WebServiceSource.My.MySettings>
      <setting name="WebServiceSource_DemoWebService_MOIService" serializeAs="String"><value>$base/Services/AuthenRenlanexService.asmx</value></setting>
      <setting name="WebServiceSource_HouseService_HOUSEService" serializeAs="String"><value>$base/Services/HOUSEService.asmx</value></setting>
      <setting name="WebServiceSource_PopService_POPService" serializeAs="String"><value>$base/Services/POPService.asmx</value></setting>
      <setting name="WebServiceSource_govservice_GovermentService" serializeAs="String"><value>$base/services/Govservice.asmx</value></setting>
    </WebServiceSource.My.MySettings>
XML
if [ -n "$api" ]; then cat <<XML
    <HardwareAgent.Properties.Settings>
      <setting name="RegistryApiUrl" serializeAs="String"><value>$api/registry-api/api/1/</value></setting>
      <setting name="LogApiUrl" serializeAs="String"><value>$api/regislives-api/api/v1/</value></setting>
    </HardwareAgent.Properties.Settings>
XML
fi
cat <<XML
  </applicationSettings>
</configuration>
XML
