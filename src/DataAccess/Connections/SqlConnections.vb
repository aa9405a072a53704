Imports StringTable.StringTable
Namespace DataAccess.Connections
''' <summary>
''' All seven connections are created on first access to this module; one failing constructor breaks
''' them all.
''' </summary>
Module SqlConnections
    '现场现层拓扑图状态和设备数量的数据库

    Public DbConnection1 As New LANVOLOR.DBClass(GetString(703296), 1433)
    Public DbConnection2 As New LANVOLOR.DBClass(GetString(703318), 1433)
    Public DbConnection3 As New LANVOLOR.DBClass(GetString(703340), 1433)

    Public DbConnection4 As New LANVOLOR.DBClass(GetString(703362), 1433)
    Public DbConnection5 As New LANVOLOR.DBClass(GetString(703384), 1433)
    Public DbConnection6 As New LANVOLOR.DBClass(GetString(703406), 1433)
    Public DbConnection7 As New LANVOLOR.DBClass(GetString(703428), 1433)

    ''' <summary>
    ''' The program's main connection, the one ServerSetup.ConnectionSetup.ConfigureConnection sets up;
    ''' callers that name Database mean DbConnection1.
    ''' </summary>
    Public ReadOnly Property Database As LANVOLOR.DBClass
        Get
            Return DbConnection1
        End Get
    End Property
End Module
End Namespace
