Imports System.Xml.Linq

Public Class SyncTests
    Inherits AddInTest

    Public Sub New()
        Serve(TwoUsers)
    End Sub

    ''' <summary>Saves the options as a user does, then waits for the sync that follows.</summary>
    Private Sub SaveOptions(ByVal user As String, ByVal password As String)
        ' The message is cleared so that WaitForSync waits for the answer to this save and not for
        ' a message left from startup.
        AddIn.strLastMsg = ""
        WithOptions(Sub(form)
                        form.UserNameTextBox.Text = user
                        form.PasswordTextBox.Text = password
                        ' Closing the dialog starts a Sync. Its answer is posted to this thread
                        ' and handled while WaitForAnswer pumps messages.
                        form.SaveButton.PerformClick()
                    End Sub)
        WaitForSync()
    End Sub

    Private Sub WaitForSync()
        WaitForAnswer(Function() AddIn.strLastMsg <> "")
    End Sub

    <Fact>
    Public Sub SyncStoresTheUsersTasksAndReplacesThemNextTime()
        MySettings.Default.StoreToDoItems = True
        AddTask("mine", "")
        SaveOptions("demo", "secret")
        Assert.Equal({"call", "mine", "report"}, Subjects())
        Dim report As Object = Enumerable.Range(1, Tasks.Count).Select(Function(i) Tasks(i)).Single(Function(t) t.Subject = "report")
        Assert.Equal(New Date(2027, 1, 5), report.DueDate)
        Assert.Equal("to the head", report.Body)
        Assert.Equal(String.Format(Resources2.SyncDoneMessage, Now, 2), AddIn.strLastMsg)
        Assert.Equal(AddIn.strLastMsg, AddIn.TrayIcon.BalloonTipText)

        Dim changed As XElement = TwoUsers
        changed.Elements("Task").First().@Subject = "new report"
        Serve(changed)
        AddIn.strLastMsg = ""
        ' Cancel still starts a sync, which deletes the marked tasks before storing the new rows.
        WithOptions(Sub(form) form.CancelButton.PerformClick())
        WaitForSync()
        Assert.Equal({"call", "mine", "new report"}, Subjects())
    End Sub

    <Fact>
    Public Sub SyncWithStoreOffStoresNothing()
        MySettings.Default.Alerts = False
        SaveOptions("demo", "secret")
        Assert.Equal(0, Tasks.Count)
        Assert.Equal(String.Format(Resources2.SyncDoneMessage, Now, 2), AddIn.strLastMsg)
        ' With alerts off, ShowMessage keeps the text but leaves the balloon untouched.
        Assert.NotEqual(AddIn.strLastMsg, AddIn.TrayIcon.BalloonTipText)
    End Sub

    <Fact>
    Public Sub RefusedSyncLeavesOutlookAsItWas()
        MySettings.Default.StoreToDoItems = True
        AddTask("stored before", ThisAddIn.ToDoMark)
        SaveOptions("demo", "wrong")
        Assert.Equal({"stored before"}, Subjects())
        Assert.StartsWith(String.Format(Resources2.SyncFailedMessage, Now, ""), AddIn.strLastMsg)
        Assert.Contains("ពាក្យសម្ងាត់", AddIn.strLastMsg)
    End Sub

End Class
