' Shared by the tests: message boxes are answered and recorded (a modal box would block the run
' under Xvfb), and tests run one at a time since they share the program's forms and database.

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: ReleaseMainWindow>

''' <summary>
''' After each test the main window that the program's code reached as frmMain is disposed, with
''' its tray icon: Mono's tray icon left to the finalizer at the end of the run brings the runner
''' down before it writes its results. The next use of frmMain makes a new one.
''' </summary>
Public Class ReleaseMainWindowAttribute
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    Public Overrides Sub After(ByVal methodUnderTest As Reflection.MethodInfo)
        Dim Main As DaldaNia.frmMain = DaldaNia.My.MyProject.Forms.m_frmMain
        If Main IsNot Nothing AndAlso Not Main.IsDisposed Then Main.Dispose()
    End Sub
End Class

Public Module Dialogs
    ''' <summary>The button a message box is answered with ("OK", "Yes", "No", ...).</summary>
    Public Answer As String = "OK"
    ''' <summary>Title and text of every message box shown, as "title: text".</summary>
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Watcher As New System.Threading.Timer(AddressOf Watch, Nothing, 200, 200)

    Public Sub Reset(Optional ByVal NewAnswer As String = "OK")
        SyncLock Seen
            Seen.Clear()
        End SyncLock
        Answer = NewAnswer
    End Sub

    Private Sub Watch(ByVal state As Object)
        Dim Boxes As New List(Of Form)
        Try
            For Each f As Form In Application.OpenForms
                If f.GetType().Name = "MessageBoxForm" Then Boxes.Add(f)
            Next
        Catch ex As InvalidOperationException
            Return
        End Try
        For Each Box As Form In Boxes
            Dim Field = Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim Text As String = If(Field Is Nothing, "", CStr(Field.GetValue(Box)))
            SyncLock Seen
                If Box.Tag Is Nothing Then Seen.Add(Box.Text & ": " & Text)
            End SyncLock
            Box.Tag = "seen"
            Box.BeginInvoke(New MethodInvoker(Sub() Press(Box)))
        Next
    End Sub

    Private Sub Press(ByVal Box As Form)
        For Each c As Control In Box.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = Answer Then
                CType(c, Button).PerformClick()
                Return
            End If
        Next
        Box.Close()
    End Sub

    ''' <summary>Runs the message loop until the condition holds or the time is up.</summary>
    Public Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 20) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > Until Then Return False
            Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        Loop
        Return True
    End Function
End Module
