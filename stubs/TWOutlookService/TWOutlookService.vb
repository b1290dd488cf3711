' STAND-IN for the task service, which can't be had here: a small working replacement that listens
' on this machine and answers the SOAP 1.1 call SyncTasksToDo that TWIntegration/TWOutlook.vb
' declares (document/literal, wrapped). It checks UserID and PWD against its data file, read anew on
' each call, and returns that user's To-Do tasks as a DataSet; an unknown user or a wrong password
' gets a SOAP fault.
' Start: mono TWOutlookService.exe http://localhost:8731/ stubs/TWOutlookService/tasks.xml
Imports System.Data
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.Linq

Public Module TWOutlookService

    Private Const ServiceNs As String = "http://www.sync-service.example/TWOutlook/"
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"

    Sub Main(ByVal args() As String)
        Serve(args(0), args(1))
    End Sub

    ''' <summary>Answers calls at prefix (such as http://localhost:8731/) from dataFile, until the process ends.</summary>
    Public Sub Serve(ByVal prefix As String, ByVal dataFile As String)
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Console.WriteLine("Task service stand-in at {0}, data {1}", prefix, Path.GetFullPath(dataFile))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context, dataFile)
            Catch ex As Exception
                Console.WriteLine(ex)
                context.Response.Abort()
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext, ByVal dataFile As String)
        Dim request As XElement = XDocument.Load(context.Request.InputStream).Descendants(XName.Get("SyncTasksToDo", ServiceNs)).Single()
        Dim userId As String = request.Element(XName.Get("UserID", ServiceNs)).Value
        Dim pwd As String = request.Element(XName.Get("PWD", ServiceNs)).Value
        Dim data As XElement = XElement.Load(dataFile)
        Dim known As Boolean = data.Elements("User").Any(Function(u) u.@ID = userId AndAlso u.@PWD = pwd)
        Console.WriteLine("SyncTasksToDo for '{0}': {1}", userId, If(known, "ok", "refused"))

        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.StatusCode = If(known, 200, 500)
        Using writer As XmlWriter = XmlWriter.Create(context.Response.OutputStream, New XmlWriterSettings() With {.Encoding = New UTF8Encoding(False)})
            writer.WriteStartElement("soap", "Envelope", SoapNs)
            writer.WriteStartElement("soap", "Body", SoapNs)
            If known Then
                writer.WriteStartElement("SyncTasksToDoResponse", ServiceNs)
                writer.WriteStartElement("SyncTasksToDoResult", ServiceNs)
                Dim tasks As DataSet = UserTasks(data, userId)
                tasks.WriteXmlSchema(writer)
                tasks.WriteXml(writer, XmlWriteMode.DiffGram)
                writer.WriteEndElement()
                writer.WriteEndElement()
            Else
                writer.WriteStartElement("soap", "Fault", SoapNs)
                writer.WriteElementString("faultcode", "soap:Client")
                writer.WriteElementString("faultstring", "ឈ្មោះអ្នកប្រើប្រាស់ ឬពាក្យសម្ងាត់មិនត្រឹមត្រូវ។")
                writer.WriteElementString("detail", "")
                writer.WriteEndElement()
            End If
            writer.WriteEndElement()
            writer.WriteEndElement()
        End Using
        context.Response.Close()
    End Sub

    Private Function UserTasks(ByVal data As XElement, ByVal userId As String) As DataSet
        Dim tasks As New DataSet("TasksToDo")
        Dim table As DataTable = tasks.Tables.Add("Task")
        table.Columns.Add("TaskID", GetType(Integer))
        table.Columns.Add("Subject", GetType(String))
        table.Columns.Add("DueDate", GetType(Date))
        table.Columns.Add("Notes", GetType(String))
        For Each task As XElement In data.Elements("Task").Where(Function(t) t.@User = userId)
            table.Rows.Add(CInt(task.Attribute("ID")), task.@Subject, CDate(task.Attribute("DueDate")), If(task.@Notes, ""))
        Next
        tasks.AcceptChanges()
        Return tasks
    End Function

End Module
