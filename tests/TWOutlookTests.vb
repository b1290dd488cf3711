Imports System.Reflection
Imports System.Data
Imports System.Web.Services.Protocols
Imports TaskOL2007.TWIntegration

Public Class TWOutlookTests

    Public Sub New()
        UseServiceStandIn()
        Serve(TwoUsers)
    End Sub

    ''' <summary>
    ''' Starts the call, cancels it at once if asked, and pumps messages until the handler has
    ''' stored its arguments.
    ''' </summary>
    Private Shared Function CallAsync(ByVal service As TWOutlook, ByVal password As String, Optional ByVal cancel As Boolean = False) As SyncTasksToDoCompletedEventArgs
        Dim completed As SyncTasksToDoCompletedEventArgs = Nothing
        AddHandler service.SyncTasksToDoCompleted, Sub(sender, e) completed = e
        service.SyncTasksToDoAsync("demo", password)
        If cancel Then service.CancelAsync(Nothing)
        WaitForAnswer(Function() completed IsNot Nothing)
        Return completed
    End Function

    <Fact>
    Public Sub CallsReturnTheUsersTasks()
        Dim service As New TWOutlook()
        Dim tasks As DataTable = service.SyncTasksToDo("demo", "secret").Tables(0)
        ' Only demo's tasks come back, in the order of the data file.
        Assert.Equal({"report", "call"}, tasks.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Subject"))))
        Assert.Equal(2, CallAsync(service, "secret").Result.Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub RefusalIsAnExceptionOrAnError()
        Dim service As New TWOutlook()
        Assert.Throws(Of SoapException)(Function() service.SyncTasksToDo("demo", "wrong"))
        Dim completed As SyncTasksToDoCompletedEventArgs = CallAsync(service, "wrong")
        Assert.IsType(Of SoapException)(completed.Error)
        ' Reading Result after a failed call throws, wrapping the error, as
        ' AsyncCompletedEventArgs does.
        Assert.Throws(Of TargetInvocationException)(Function() completed.Result)
    End Sub

    <Fact>
    Public Sub CancelAsyncCancelsThePendingCall()
        ' Cancelling straight after starting the call is expected to report Cancelled.
        Dim completed As SyncTasksToDoCompletedEventArgs = CallAsync(New TWOutlook(), "secret", cancel:=True)
        Assert.True(completed.Cancelled)
    End Sub

    <Fact>
    Public Sub DefaultCredentialsFollowTheLocalAddressRule()
        Dim service As New TWOutlook()
        Assert.True(service.UseDefaultCredentials)
        service.Url = "http://localhost:80/TWOutlook.asmx"
        ' Localhost on port 80 is expected not to count as local, so default credentials are
        ' turned off.
        Assert.False(service.UseDefaultCredentials)

        service = New TWOutlook()
        service.UseDefaultCredentials = True
        service.Url = "http://service.example/TWOutlook.asmx"
        ' A value set explicitly is kept when the address changes.
        Assert.True(service.UseDefaultCredentials)
    End Sub

End Class
