' STAND-IN for Outlook and its add-in loader, which can't be had here. It does Outlook's part in
' loading the add-in and no more: it creates the Outlook stand-in and the add-in, hands the add-in
' Outlook, starts it, shows one plain window for Outlook's own, and shuts the add-in down when that
' window closes.
Imports System.Windows.Forms

Module OutlookHost

    <STAThread()>
    Sub Main()
        Dim addIn As New TaskOL2007.ThisAddIn()
        addIn.Application = New Microsoft.Office.Interop.Outlook.Application()
        addIn.ThisAddIn_Startup(addIn, EventArgs.Empty)
        Application.Run(New Form() With {.Text = "Outlook", .Width = 640, .Height = 400})
        addIn.ThisAddIn_Shutdown(addIn, EventArgs.Empty)
    End Sub

End Module
