' Wraps one remote SOAP operation, SyncTasksToDo, which takes a UserID and PWD and returns a
' DataSet. It offers both a blocking call and an event-based asynchronous call through the base
' SoapHttpClientProtocol. The constructor reads the endpoint from application settings and turns
' on default credentials when that endpoint is on localhost at port 1024 or above. The
' useDefaultCredentialsSetExplicitly flag records whether a caller made the credentials choice, so
' the Url setter only undoes the automatic choice and never an explicit one.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace TWIntegration
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="TWOutlookSoap", [Namespace]:="http://www.sync-service.example/TWOutlook/")>  _
    Public Class TWOutlook
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate, created on the first asynchronous call and reused by every later
        ''' one.
        ''' </summary>
        Private SyncTasksToDoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False while default credentials reflect only the constructor's automatic choice; the
        ''' public UseDefaultCredentials setter sets it true.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = My.Settings.TaskOL2007_TWIntegration_TWOutlook
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Turns default credentials off only when moving from a local endpoint to a
                ' non-local one and the earlier true value came from the constructor rather than
                ' from a caller.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Writing through this property marks the choice as explicit, so later Url changes
                ' leave it alone.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event SyncTasksToDoCompleted As SyncTasksToDoCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sync-service.example/TWOutlook/SyncTasksToDo", RequestNamespace:="http://www.sync-service.example/TWOutlook/", ResponseNamespace:="http://www.sync-service.example/TWOutlook/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SyncTasksToDo(ByVal UserID As String, ByVal PWD As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("SyncTasksToDo", New Object() {UserID, PWD})
            ' The first element of the results array holds the operation's return value; a Nothing
            ' result passes through unchanged.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SyncTasksToDoAsync(ByVal UserID As String, ByVal PWD As String)
            Me.SyncTasksToDoAsync(UserID, PWD, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SyncTasksToDoAsync(ByVal UserID As String, ByVal PWD As String, ByVal userState As Object)
            If (Me.SyncTasksToDoOperationCompleted Is Nothing) Then
                Me.SyncTasksToDoOperationCompleted = AddressOf Me.OnSyncTasksToDoOperationCompleted
            End If
            ' userState comes back unchanged in the completion event and can identify this call
            ' for CancelAsync.
            Me.InvokeAsync("SyncTasksToDo", New Object() {UserID, PWD}, Me.SyncTasksToDoOperationCompleted, userState)
        End Sub
        
        Private Sub OnSyncTasksToDoOperationCompleted(ByVal arg As Object)
            ' With no subscribers, the result, including any error, is dropped.
            If (Not (Me.SyncTasksToDoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the results, error, cancellation flag and user state into the typed event
                ' arguments.
                RaiseEvent SyncTasksToDoCompleted(Me, New SyncTasksToDoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
