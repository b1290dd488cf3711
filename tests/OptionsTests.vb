''' <summary>
''' Drives the options dialog as a user would, through the tray icon's menu, and checks what ends up
''' in the settings, the sync timer and Outlook's task folder. Each test starts from a new add-in
''' with a new user's settings, so no test depends on another. Answer returns the captions of the
''' boxes it answered, which shows how many boxes a button raised and in what order. Settings are
''' read back with Reload, so only what the dialog saved counts. The timer interval shows that
''' closing the dialog, saved or cancelled, restarts the timer.
''' </summary>
Public Class OptionsTests
    Inherits AddInTest

    <Fact>
    Public Sub StartShowsTheIconUntilShutdown()
        ' Startup registers the add-in globally, and the base constructor cleared that global
        ' first, so a value left from an earlier test cannot pass this check.
        Assert.Same(AddIn, Globals.ThisAddIn)
        Assert.True(AddIn.TrayIcon.Visible)
        Assert.Equal(Resources2.OptionsMenuText, AddIn.TrayIcon.ContextMenuStrip.Items(0).Text)
        Assert.Throws(Of NotSupportedException)(Sub() Globals.ThisAddIn = AddIn)
        Assert.True(AddIn.SyncTimer.Enabled)
        ' The default SyncFreqMins is index 1, so StartTimer picks 60 minutes: 60 × 60000 =
        ' 3,600,000 ms.
        Assert.Equal(60 * 60000, AddIn.SyncTimer.Interval)
        ' Startup's first Sync finds TW1 empty, so it stores this message and returns without
        ' calling the service.
        Assert.Equal(Resources2.NoCredentialsMessage, AddIn.strLastMsg)

        ' Shutdown is called here as well as in Dispose, so the test can see the icon hidden and
        ' the timer stopped.
        AddIn.ThisAddIn_Shutdown(AddIn, EventArgs.Empty)
        Assert.False(AddIn.TrayIcon.Visible)
        Assert.False(AddIn.SyncTimer.Enabled)
    End Sub

    <Fact>
    Public Sub DialogShowsInfoVersionStoredChoicesAndLastMessage()
        MySettings.Default.StoreToDoItems = True
        ' 7 is outside the list, so StartTimer's Case Else gives 180 minutes, and the dialog is
        ' expected to show the last entry, index 3.
        MySettings.Default.SyncFreqMins = 7
        MySettings.Default.Alerts = False
        AddIn.strLastMsg = "last"
        WithOptions(Sub(form)
                        Assert.Equal(Resources2.ag, form.InfoLabel.Text)
                        Assert.Matches("^Version : \d+\.\d+\.\d+\.\d+$", form.VersionLabel.Text)
                        Assert.True(form.StoreToDoItemsCheckBox.Checked)
                        Assert.Equal(3, form.SyncFreqComboBox.SelectedIndex)
                        Assert.False(form.AlertsCheckBox.Checked)
                        Assert.Equal("last", form.LastMessageLabel.Text)
                        Assert.NotNull(form.LogoPictureBox.Image)
                        form.CancelButton.PerformClick()
                    End Sub)
        ' Even after Cancel, OptionsMenuItem_Click restarts the timer from the in-memory value 7:
        ' 180 × 60000 ms.
        Assert.Equal(180 * 60000, AddIn.SyncTimer.Interval)
    End Sub

    <Fact>
    Public Sub SaveRefusesBlankCredentials()
        WithOptions(Sub(form)
                        form.UserNameTextBox.Text = "user"
                        form.PasswordTextBox.Text = "   "
                        form.AlertsCheckBox.Checked = False
                        ' One caption means one box was raised, and after it is answered with OK
                        ' the dialog stays open instead of saving.
                        Assert.Equal({Resources2.ឈ}, Answer(Sub() form.SaveButton.PerformClick(), DialogResult.OK))
                        Assert.True(form.Visible)
                        form.CancelButton.PerformClick()
                    End Sub)
        ' Reload drops the unsaved in-memory values, so Alerts is back at the stored True and the
        ' unchecked box was not saved.
        MySettings.Default.Reload()
        Assert.Equal("", MySettings.Default.TW1)
        Assert.True(MySettings.Default.Alerts)
    End Sub

    <Fact>
    Public Sub SaveStoresEncryptedCredentialsAndChoices()
        WithOptions(Sub(form)
                        form.UserNameTextBox.Text = " user "
                        form.PasswordTextBox.Text = "secret"
                        form.SyncFreqComboBox.SelectedIndex = 2
                        form.AlertsCheckBox.Checked = False
                        form.SaveButton.PerformClick()
                    End Sub)
        MySettings.Default.Reload()
        ' Encryption uses a fixed key and IV, so the expected value can be computed again here.
        ' The user name is stored trimmed.
        Dim tw1 As String = Convert.ToBase64String(AddIn.ឬ("user"))
        Assert.Equal(tw1, MySettings.Default.TW1)
        Assert.NotEqual(tw1, Convert.ToBase64String(AddIn.ឬ("secret")))
        Assert.Equal(tw1 & MySettings.Default.TW2, MySettings.Default.TW3)
        ' Index 2 maps to 120 minutes in StartTimer.
        Assert.Equal(120 * 60000, AddIn.SyncTimer.Interval)
        WithOptions(Sub(form)
                        Assert.Equal(2, form.SyncFreqComboBox.SelectedIndex)
                        Assert.False(form.AlertsCheckBox.Checked)
                        form.CancelButton.PerformClick()
                    End Sub)
    End Sub

    <Fact>
    Public Sub CancelStoresNothing()
        WithOptions(Sub(form)
                        form.UserNameTextBox.Text = "user"
                        form.PasswordTextBox.Text = "secret"
                        form.SyncFreqComboBox.SelectedIndex = 0
                        form.CancelButton.PerformClick()
                        Assert.True(form.Dismissed)
                    End Sub)
        MySettings.Default.Reload()
        Assert.Equal("", MySettings.Default.TW1)
        ' This is still the value UseServiceStandIn saved, so the index 0 picked in the form was
        ' dropped.
        Assert.Equal(1, MySettings.Default.SyncFreqMins)
        Assert.Equal(60 * 60000, AddIn.SyncTimer.Interval)
    End Sub

    <Fact>
    Public Sub ResetDeletesOnlyTheAddInsToDoOnYes()
        ' The unmarked task stands for the user's own; the marked one is like the items a sync
        ' stores.
        AddTask("mine", "")
        AddTask("to-do", ThisAddIn.ToDoMark)
        WithOptions(Sub(form)
                        Assert.Equal({Resources2.ម}, Answer(Sub() form.ResetButton.PerformClick(), DialogResult.No))
                        Assert.Equal({"mine", "to-do"}, Subjects())
                        ' Yes brings a second box, so two answers are given.
                        Assert.Equal({Resources2.ម, Resources2.ah}, Answer(Sub() form.ResetButton.PerformClick(), DialogResult.Yes, DialogResult.OK))
                        form.CancelButton.PerformClick()
                    End Sub)
        Assert.Equal({"mine"}, Subjects())
    End Sub

    <Fact>
    Public Sub ChangingStoreToDoAsksFirst()
        AddTask("to-do", ThisAddIn.ToDoMark)
        WithOptions(Sub(form)
                        Assert.Equal({Resources2.ប}, Answer(Sub() form.StoreToDoItemsCheckBox.Checked = True, DialogResult.No))
                        Assert.False(form.StoreToDoItemsCheckBox.Checked)
                        Assert.Equal(1, Tasks.Count)
                        Answer(Sub() form.StoreToDoItemsCheckBox.Checked = True, DialogResult.Yes)
                        Assert.True(form.StoreToDoItemsCheckBox.Checked)
                        form.CancelButton.PerformClick()
                    End Sub)
        ' Cancelling the dialog does not bring back the task deleted after Yes.
        Assert.Equal(0, Tasks.Count)
    End Sub

End Class
