Imports System.IO
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml.Linq

''' <summary>The task service stand-in, run in the tests' process on its own port.</summary>
Friend Module ServiceStandIn

    Private Const Port As Integer = 8732
    Private ReadOnly Prefix As String = "http://localhost:" & Port & "/"
    Private ReadOnly DataFile As String = Path.Combine(Path.GetTempPath(), "TaskOL2007.Tests.tasks.xml")
    Private started As Boolean

    ''' <summary>
    ''' A new user's settings, with the service's address pointing at the stand-in, on a UI thread like
    ''' Outlook's, where the service's answers come back.
    ''' </summary>
    Friend Sub UseServiceStandIn()
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        ' A new user's settings (Mono's Reset() may bring back the saved ones).
        With MySettings.Default
            .StoreToDoItems = False
            .SyncFreqMins = 1
            .TW1 = ""
            .TW2 = ""
            .TW3 = ""
            .Alerts = True
            .Save()
        End With
        MySettings.Default("TaskOL2007_TWIntegration_TWOutlook") = Prefix & "TWOutlook.asmx"
    End Sub

    ''' <summary>Gives the service this data, and starts it the first time.</summary>
    Friend Sub Serve(ByVal data As XElement)
        data.Save(DataFile)
        If started Then Return
        started = True
        Dim service As New Thread(Sub() TWOutlookService.Serve(Prefix, DataFile)) With {.IsBackground = True}
        service.Start()
        For attempt As Integer = 1 To 100
            Try
                Using client As New TcpClient("localhost", Port)
                    Return
                End Using
            Catch ex As SocketException
                Thread.Sleep(50)
            End Try
        Next
    End Sub

    ''' <summary>Lets the UI thread take the service's answer, until answered or 20 seconds have passed.</summary>
    Friend Sub WaitForAnswer(ByVal answered As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        Do While Not answered() AndAlso Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Friend ReadOnly Property TwoUsers As XElement
        Get
            Return <TWOutlook>
                       <User ID="demo" PWD="secret"/>
                       <User ID="other" PWD="secret"/>
                       <Task User="demo" ID="1" Subject="report" DueDate="2027-01-05" Notes="to the head"/>
                       <Task User="demo" ID="2" Subject="call" DueDate="2027-01-12" Notes=""/>
                       <Task User="other" ID="3" Subject="meeting" DueDate="2027-01-20" Notes=""/>
                   </TWOutlook>
        End Get
    End Property

End Module
