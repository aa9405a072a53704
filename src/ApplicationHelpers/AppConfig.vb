Namespace ApplicationHelpers
''' <summary>
''' Settings the program keeps for the running session. ServerSetting is the message server
''' ("host" or "host:port") that MqttClientService.MqttSessionManager connects to; the server
''' screen copies the operating mode's server setting into it after stopping the MQTT session.
''' Empty means this machine (127.0.0.1).
''' </summary>
Module AppConfig
    Public ServerSetting As String = ""
End Module
End Namespace
