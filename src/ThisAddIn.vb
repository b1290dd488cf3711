Imports System.Data
Imports System.Drawing
Imports System.Security.Cryptography
Imports System.Text
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The add-in that Outlook loads: an icon in the notification area whose menu opens the options,
''' and a timer that syncs the To-Do tasks from the task service into Outlook.
''' </summary>
Public Class ThisAddIn

    ''' <summary>Outlook, handed in by the add-in loader before start.</summary>
    Public Application As Outlook.Application

    Public strLastMsg As String = ""

    ' Marks the To-Do items that the add-in stored in Outlook, so that the user's own tasks stay.
    Friend Const ToDoMark As String = "TaskOL2007 To-Do"

    Private Shared ReadOnly CryptKey() As Byte = {177, 142, 141, 123, 135, 11, 43, 200, 177, 40, 72, 255, 93, 65, 65, 236}
    Private Shared ReadOnly CryptIV() As Byte = {226, 81, 239, 0, 229, 202, 23, 85, 118, 164, 81, 169, 90, 94, 74, 214}

    Friend TrayIcon As NotifyIcon
    Friend WithEvents SyncTimer As New Timer()
    Private WithEvents TWService As New TWIntegration.TWOutlook()
    Private bSyncPending As Boolean

    Public Sub ThisAddIn_Startup(ByVal sender As Object, ByVal e As EventArgs)
        Globals.ThisAddIn = Me

        TrayIcon = New NotifyIcon()
        TrayIcon.Icon = SystemIcons.Application
        TrayIcon.Text = Resources2.ag
        TrayIcon.ContextMenuStrip = New ContextMenuStrip()
        TrayIcon.ContextMenuStrip.Items.Add(Resources2.OptionsMenuText, Nothing, AddressOf OptionsMenuItem_Click)
        TrayIcon.Visible = True

        StartTimer()
        Sync()
    End Sub

    Public Sub ThisAddIn_Shutdown(ByVal sender As Object, ByVal e As EventArgs)
        SyncTimer.Stop()
        TWService.CancelAsync(Nothing)
        TrayIcon.Visible = False
        TrayIcon.Dispose()
    End Sub

    Private Sub OptionsMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Using options As New SettingsForm()
            options.ShowDialog()
        End Using
        StartTimer()
        Sync()
    End Sub

    ''' <summary>(Re)starts the sync timer; SyncFreqMins holds the options' list index.</summary>
    Private Sub StartTimer()
        SyncTimer.Stop()
        Select Case My.Settings.SyncFreqMins
            Case 0
                SyncTimer.Interval = 30 * 60000
            Case 1
                SyncTimer.Interval = 60 * 60000
            Case 2
                SyncTimer.Interval = 120 * 60000
            Case Else
                SyncTimer.Interval = 180 * 60000
        End Select
        SyncTimer.Start()
    End Sub

    Private Sub SyncTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles SyncTimer.Tick
        Sync()
    End Sub

    ''' <summary>Asks the task service for the user's To-Do tasks; the answer comes back in SyncTasksToDoCompleted.</summary>
    Private Sub Sync()
        If My.Settings.TW1 = "" OrElse My.Settings.TW2 = "" Then
            ShowMessage(Resources2.NoCredentialsMessage)
            Return
        End If
        If bSyncPending Then Return
        bSyncPending = True
        TWService.SyncTasksToDoAsync(Decrypt(My.Settings.TW1), Decrypt(My.Settings.TW2))
    End Sub

    Private Sub TWService_SyncTasksToDoCompleted(ByVal sender As Object, ByVal e As TWIntegration.SyncTasksToDoCompletedEventArgs) Handles TWService.SyncTasksToDoCompleted
        bSyncPending = False
        If e.Cancelled Then Return
        If e.Error IsNot Nothing Then
            ShowMessage(String.Format(Resources2.SyncFailedMessage, Now, e.Error.Message))
            Return
        End If

        Dim rows As DataRowCollection = e.Result.Tables(0).Rows
        If My.Settings.StoreToDoItems Then
            ឤ()
            For Each row As DataRow In rows
                Dim task As Outlook.TaskItem = Application.CreateItem(Outlook.OlItemType.olTaskItem)
                task.Subject = row("Subject")
                task.DueDate = row("DueDate")
                task.Body = row("Notes")
                task.BillingInformation = ToDoMark
                task.Save()
            Next
        End If
        ShowMessage(String.Format(Resources2.SyncDoneMessage, Now, rows.Count))
    End Sub

    ''' <summary>Keeps the message for the options dialog, and shows it as a toast when alerts are on.</summary>
    Private Sub ShowMessage(ByVal message As String)
        strLastMsg = message
        If My.Settings.Alerts Then
            TrayIcon.BalloonTipTitle = Resources2.ag
            TrayIcon.BalloonTipText = message
            TrayIcon.ShowBalloonTip(10000)
        End If
    End Sub

    ''' <summary>Encrypts a credential for storage.</summary>
    Friend Function ឬ(ByVal text As String) As Byte()
        Using cipher As Aes = Aes.Create()
            Dim plain() As Byte = Encoding.UTF8.GetBytes(text)
            Return cipher.CreateEncryptor(CryptKey, CryptIV).TransformFinalBlock(plain, 0, plain.Length)
        End Using
    End Function

    Private Function Decrypt(ByVal stored As String) As String
        Using cipher As Aes = Aes.Create()
            Dim encrypted() As Byte = Convert.FromBase64String(stored)
            Return Encoding.UTF8.GetString(cipher.CreateDecryptor(CryptKey, CryptIV).TransformFinalBlock(encrypted, 0, encrypted.Length))
        End Using
    End Function

    ''' <summary>Deletes the To-Do items that the add-in stored in Outlook's tasks.</summary>
    Friend Sub ឤ()
        Dim items As Outlook.Items = Application.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderTasks).Items
        For i As Integer = items.Count To 1 Step -1
            Dim task As Outlook.TaskItem = TryCast(items.Item(i), Outlook.TaskItem)
            If task IsNot Nothing AndAlso task.BillingInformation = ToDoMark Then task.Delete()
        Next
    End Sub

End Class
