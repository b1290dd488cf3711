Imports System.Drawing
Imports System.Security.Cryptography
Imports System.Text
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The add-in that Outlook loads: an icon in the notification area whose menu opens the options.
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

    Public Sub ThisAddIn_Startup(ByVal sender As Object, ByVal e As EventArgs)
        Globals.ThisAddIn = Me

        TrayIcon = New NotifyIcon()
        TrayIcon.Icon = SystemIcons.Application
        TrayIcon.Text = Resources2.ប
        TrayIcon.ContextMenuStrip = New ContextMenuStrip()
        TrayIcon.ContextMenuStrip.Items.Add(Resources2.OptionsMenuText, Nothing, AddressOf OptionsMenuItem_Click)
        TrayIcon.Visible = True
    End Sub

    Public Sub ThisAddIn_Shutdown(ByVal sender As Object, ByVal e As EventArgs)
        TrayIcon.Visible = False
        TrayIcon.Dispose()
    End Sub

    Private Sub OptionsMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Using options As New SettingsForm()
            options.ShowDialog()
        End Using
    End Sub

    ''' <summary>Encrypts a credential for storage.</summary>
    Friend Function ឬ(ByVal text As String) As Byte()
        Using cipher As Aes = Aes.Create()
            Dim plain() As Byte = Encoding.UTF8.GetBytes(text)
            Return cipher.CreateEncryptor(CryptKey, CryptIV).TransformFinalBlock(plain, 0, plain.Length)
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
