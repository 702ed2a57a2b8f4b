Imports DevExpress.XtraCharts
Imports DevExpress.XtraBars
Imports System.Data.sqlclient
Module modGlobal
    'Strings
    Public fldWork As String = ""
    Public fldResources As String = ""
    Public fldData As String = ""

    'Integers
    Public StyleBullet As Integer = 149
    Public StyleDoubleArrow As Integer = 187
    Public StyleCopyright As Integer = 169

    Public ActiveGroup As String = ""
    Public ActiveNode As String = ""
    Public SnapOnTop As Boolean = True
    Public Recipients As String = ""
    Public AddComment As String = ""
    Public Rediscovering As Boolean = False

    'System monitoring
    Public PreviousAlertCount As Long = Nothing
    Public MonitoringPass As Integer = 1
    Public DaysRunning As Integer = 0

    ''' <summary>
    ''' Captured once, when the module is first initialized.
    ''' </summary>
    Public Inday As Date = Date.Today
    Public EvalExpired As Boolean = False
    Public ProductCode As String = ""

    'Groups and Nodes
    Public fidGroupProperties As Long = Nothing
    ''' <summary>
    ''' Nothing assigned to a Long is 0, so this ID, fidGroupProperties and PreviousAlertCount all
    ''' start at 0.
    ''' </summary>
    Public fidAddNodesGroupID As Long = Nothing
    Public abortAddNodes As Boolean = False

    'SRLog classes, as LU_LogClass holds them: 0 general, 1-6 the workers.
    'Messages that are not tied to one worker are written as general (0).
    Public Enum LogClass
        Exception = 0
    End Enum

    Public Enum LogType
        ProgramMessage = 0
        System = 0
    End Enum

    Public Enum LogEntryType
        [Error] = 0
        Information = 0
        Warning = 0
    End Enum

    Public Enum enumSvcType
        Information = 0
    End Enum

    'Node_Class: 0 server, 1 workstation, 2 pingable device.
    Public Enum NodeClass
        cServer = 0
    End Enum

    'AlertClass 8 is the process alert.
    Public Enum AlertType
        ProcessAlert = 8
    End Enum

End Module
