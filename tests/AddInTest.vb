Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Outlook = Microsoft.Office.Interop.Outlook

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts the add-in as Outlook's loader does, in a new Outlook with default settings, and
''' shuts it down at the end.
''' </summary>
Public MustInherit Class AddInTest
    Implements IDisposable

    Protected ReadOnly Outlook As New Outlook.Application()
    Protected ReadOnly AddIn As ThisAddIn

    Protected Sub New()
        UseServiceStandIn()
        ' A new Outlook process starts with no add-in set.
        GetType(Globals).GetField("globalThisAddIn", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        AddIn = New ThisAddIn()
        AddIn.Application = Outlook
        AddIn.ThisAddIn_Startup(AddIn, EventArgs.Empty)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AddIn.ThisAddIn_Shutdown(AddIn, EventArgs.Empty)
    End Sub

    Protected ReadOnly Property Tasks As Outlook.Items
        Get
            Return Outlook.Session.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderTasks).Items
        End Get
    End Property

    Protected Function Subjects() As String()
        Return Enumerable.Range(1, Tasks.Count).Select(Function(i) CStr(Tasks(i).Subject)).OrderBy(Function(s) s).ToArray()
    End Function

    Protected Sub AddTask(ByVal subject As String, ByVal mark As String)
        Dim task As Outlook.TaskItem = Outlook.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olTaskItem)
        task.Subject = subject
        task.BillingInformation = mark
        task.Save()
    End Sub

    ''' <summary>Opens the options dialog from the icon's menu and runs act while it is shown.</summary>
    Protected Sub WithOptions(ByVal act As Action(Of SettingsForm))
        WhenShown(Sub() AddIn.TrayIcon.ContextMenuStrip.Items(0).PerformClick(), Sub(form) act(DirectCast(form, SettingsForm)))
    End Sub

    ''' <summary>Answers the message boxes that trigger raises, in turn, and returns their captions.</summary>
    Protected Shared Function Answer(ByVal trigger As Action, ByVal ParamArray results() As DialogResult) As String()
        Dim captions As New List(Of String)
        WhenShown(trigger, results.Select(Function(result) New Action(Of Form)(Sub(box)
                                                                                  captions.Add(box.Text)
                                                                                  box.DialogResult = result
                                                                              End Sub)).ToArray())
        Return captions.ToArray()
    End Function

    ''' <summary>Runs each act on the next window that trigger shows; a failure in one closes that window.</summary>
    Private Shared Sub WhenShown(ByVal trigger As Action, ByVal ParamArray acts() As Action(Of Form))
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim done As Integer = 0
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim timer As New System.Windows.Forms.Timer() With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   Dim shown As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso Not seen.Contains(f))
                                   If shown Is Nothing Then Return
                                   seen.Add(shown)
                                   done += 1
                                   If done = acts.Length Then timer.Stop()
                                   Try
                                       acts(done - 1)(shown)
                                   Catch ex As Exception
                                       failure = ExceptionDispatchInfo.Capture(ex)
                                       shown.Close()
                                   End Try
                               End Sub
        timer.Start()
        Try
            trigger()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then failure.Throw()
        Assert.Equal(acts.Length, done)
    End Sub

End Class
