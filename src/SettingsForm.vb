''' <summary>
''' Dialog that loads the saved add-in settings into its controls, checks and stores them when Save
''' is clicked, and hides itself on Save or Cancel so the caller can read Dismissed afterward. Two
''' flags guard the store checkbox handler: bInitStart drops the change raised while loading, and
''' bInPopup stops the handler from re-entering when it reverts the checkbox itself. The Reset
''' button and a Yes answer to the checkbox prompt both call Globals.ThisAddIn.ឤ.
''' </summary>
Public Class SettingsForm

    Private fCancel As Boolean
    Private bInPopup As Boolean
    Private bInitStart As Boolean

    ''' <summary>
    ''' Only Cancel sets this to true. Save never changes it, so a caller that shows the same form
    ''' again must clear it first.
    ''' </summary>
    Public Property Dismissed() As Boolean
        Get
            Return fCancel
        End Get
        Set(ByVal Value As Boolean)
            fCancel = Value
        End Set
    End Property

    Private Sub SettingsForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        InfoLabel.Text = Resources2.ag
        VersionLabel.Text = Resources2.គ & _
            My.Application.Info.Version.Major & "." & _
            My.Application.Info.Version.Minor & "." & _
            My.Application.Info.Version.Build & Resources2.ង & _
            My.Application.Info.Version.Revision

        ' Set before the checkbox is loaded so the CheckedChanged handler skips the change this
        ' load raises, when it raises one.
        bInitStart = (StoreToDoItemsCheckBox.Checked <> My.Settings.StoreToDoItems)

        StoreToDoItemsCheckBox.Checked = My.Settings.StoreToDoItems

        ' SaveButton_Click stores SelectedIndex here, so values 0 to 2 map straight to the same
        ' index. Any other stored value, such as 5, shows as index 3.
        Select Case My.Settings.SyncFreqMins
            Case 0
                SyncFreqComboBox.SelectedIndex = 0
            Case 1
                SyncFreqComboBox.SelectedIndex = 1
            Case 2
                SyncFreqComboBox.SelectedIndex = 2
            Case Else
                SyncFreqComboBox.SelectedIndex = 3
        End Select

        AlertsCheckBox.Checked = My.Settings.Alerts

        LastMessageLabel.Text = Globals.ThisAddIn.strLastMsg

    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click
        fCancel = True
        Me.Hide()
    End Sub

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click

        'Check data
        UserNameTextBox.Text = Trim(UserNameTextBox.Text)
        PasswordTextBox.Text = Trim(PasswordTextBox.Text)

        ' Checked after trimming, so a field holding only spaces counts as empty. Nothing is saved
        ' and the form stays open.
        If UserNameTextBox.Text = "" Or PasswordTextBox.Text = "" Then
            MsgBox(Resources2.ឆ, MsgBoxStyle.Information, Resources2.ឈ)
            Exit Sub
        End If

        'Save Settings
        My.Settings.StoreToDoItems = StoreToDoItemsCheckBox.Checked

        ' Each credential is passed through ThisAddIn.ឬ and stored as Base64. TW3 holds the user
        ' name string followed by the password string.
        My.Settings.TW1 = Convert.ToBase64String(Globals.ThisAddIn.ឬ(UserNameTextBox.Text))
        My.Settings.TW2 = Convert.ToBase64String(Globals.ThisAddIn.ឬ(PasswordTextBox.Text))
        My.Settings.TW3 = Convert.ToBase64String(Globals.ThisAddIn.ឬ(UserNameTextBox.Text)) & Convert.ToBase64String(Globals.ThisAddIn.ឬ(PasswordTextBox.Text))

        My.Settings.SyncFreqMins = SyncFreqComboBox.SelectedIndex

        My.Settings.Alerts = AlertsCheckBox.Checked
        My.Settings.Save()

        Me.Hide()

    End Sub

    Private Sub ResetButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetButton.Click
        'Purge Outlook To Do
        If (MsgBox(Resources2.ដ, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, Resources2.ម) = MsgBoxResult.No) Then
            ' DefaultButton2 makes No the default answer, so pressing Enter returns here without
            ' calling ឤ.
            Return
        End If

        Globals.ThisAddIn.ឤ()
        MsgBox(Resources2.ណ, MsgBoxStyle.Information, Resources2.ah)
    End Sub

    Private Sub StoreToDoItemsCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles StoreToDoItemsCheckBox.CheckedChanged

        'Ignore initial changes
        If bInitStart Then
            ' Cleared on first use so that later clicks by the user still get the prompt.
            bInitStart = False
            Exit Sub
        End If

        ' Setting Checked below raises this event again. This flag makes that nested call return
        ' at once instead of prompting twice.
        If bInPopup Then
            Exit Sub
        End If

        bInPopup = True
        If MsgBox(Resources2.ធ, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, Resources2.ប) = MsgBoxResult.Yes Then
            Globals.ThisAddIn.ឤ()
            bInPopup = False
            Exit Sub
        Else
            ' On No, the box is flipped back to its earlier state. For example, a box the user
            ' just ticked becomes unticked again.
            If StoreToDoItemsCheckBox.Checked Then
                StoreToDoItemsCheckBox.Checked = False
            Else
                StoreToDoItemsCheckBox.Checked = True
            End If
        End If

        bInPopup = False

    End Sub

    Private Sub LastMessageLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LastMessageLabel.Click

    End Sub
End Class
