' Holds one shared ThisAddIn instance readable across the assembly; the setter stores it once and
' throws NotSupportedException on later assignments.
Option Strict Off
Option Explicit On

''' <summary>
'''Holder for globally accessible application objects
'''</summary>
<System.Diagnostics.DebuggerNonUserCode()> _
Friend NotInheritable Class Globals

    Private Shared globalThisAddIn As ThisAddIn

    Friend Shared Property ThisAddIn() As ThisAddIn
        Get
            Return globalThisAddIn
        End Get
        Set(ByVal value As ThisAddIn)
            ' Assigning Nothing leaves the field empty, so only a non-Nothing value locks it.
            If globalThisAddIn Is Nothing Then
                globalThisAddIn = value
            Else
                Throw New NotSupportedException()
            End If
        End Set
    End Property

End Class
