' STAND-IN for Outlook 2007's object model (Microsoft.Office.Interop.Outlook), which can't be had
' here. Only the members the add-in calls, with Outlook's names; the items live in memory, and each
' TaskItem saved or deleted writes one line to standard output, so that a run shows what Outlook holds.
Imports System.Collections.Generic

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlDefaultFolders
        olFolderTasks = 13
    End Enum

    Public Enum OlItemType
        olTaskItem = 3
    End Enum

    Public Class Application
        Public ReadOnly Property Session As New [NameSpace]()

        Public Function CreateItem(ByVal ItemType As OlItemType) As Object
            Return New TaskItem(Session.GetDefaultFolder(OlDefaultFolders.olFolderTasks))
        End Function
    End Class

    Public Class [NameSpace]
        Private ReadOnly folders As New Dictionary(Of OlDefaultFolders, MAPIFolder)

        Public Function GetDefaultFolder(ByVal FolderType As OlDefaultFolders) As MAPIFolder
            If Not folders.ContainsKey(FolderType) Then folders(FolderType) = New MAPIFolder()
            Return folders(FolderType)
        End Function
    End Class

    Public Class MAPIFolder
        Public ReadOnly Property Items As New Items()
    End Class

    Public Class Items
        Friend ReadOnly List As New List(Of Object)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>The item at a 1-based index, as in Outlook.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                Return List(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class TaskItem
        Private ReadOnly folder As MAPIFolder

        Friend Sub New(ByVal folder As MAPIFolder)
            Me.folder = folder
        End Sub

        Public Property Subject As String = ""
        Public Property DueDate As Date = New Date(4501, 1, 1)
        Public Property Body As String = ""
        Public Property BillingInformation As String = ""

        Public Sub Save()
            If Not folder.Items.List.Contains(Me) Then folder.Items.List.Add(Me)
            Console.WriteLine("Outlook: saved task '{0}' due {1:yyyy-MM-dd}", Subject, DueDate)
        End Sub

        Public Sub Delete()
            folder.Items.List.Remove(Me)
            Console.WriteLine("Outlook: deleted task '{0}'", Subject)
        End Sub
    End Class

End Namespace
