' Stand-in for the bug-report web service (BugReport.asmx): answers the program's SOAP ReportEx calls on 127.0.0.1 and keeps each report in a text file.
Imports System.IO
Imports System.Net
Imports System.Text

Module BugReportService
	Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
	Private ReadOnly Tempuri As XNamespace = "http://tempuri.org/"

	''' <summary>Arguments: [port, default 8765] [report file, default reports.txt beside the program]. Runs until killed.</summary>
	Sub Main(ByVal args As String())
		Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8765)
		Dim store As String = Path.GetFullPath(If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "reports.txt")))
		Dim listener As New HttpListener
		listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
		listener.Start()
		Console.WriteLine("Bug-report service on http://127.0.0.1:" & port & "/ keeping reports in " & store)
		Do
			Dim context As HttpListenerContext = listener.GetContext
			Try
				Answer(context, store)
			Catch ex As Exception
				Console.Error.WriteLine(ex.Message)
			Finally
				context.Response.Close()
			End Try
		Loop
	End Sub

	''' <summary>Keeps a ReportEx call and answers True; anything else gets a SOAP fault.</summary>
	Private Sub Answer(ByVal context As HttpListenerContext, ByVal store As String)
		Dim request As XElement = Nothing
		Try
			request = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body").Elements.FirstOrDefault
		Catch ex As Exception When TypeOf ex Is Xml.XmlException OrElse TypeOf ex Is NullReferenceException
		End Try
		Dim reply As XElement
		If request IsNot Nothing AndAlso request.Name = Tempuri + "ReportEx" Then
			Keep(request, store)
			reply = New XElement(Tempuri + "ReportExResponse", New XElement(Tempuri + "ReportExResult", True))
		Else
			context.Response.StatusCode = 500
			reply = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", "This service answers only ReportEx."), New XElement("detail"))
		End If
		Dim envelope As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName), New XElement(Soap + "Body", reply))
		Dim bytes As Byte() = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & envelope.ToString(SaveOptions.DisableFormatting))
		context.Response.ContentType = "text/xml; charset=utf-8"
		context.Response.ContentLength64 = bytes.Length
		context.Response.OutputStream.Write(bytes, 0, bytes.Length)
	End Sub

	''' <summary>Appends one block per report: a header line, then "name: value" per field sent (later lines of a value start with a tab), then a blank line.</summary>
	Private Sub Keep(ByVal request As XElement, ByVal store As String)
		Dim block As New StringBuilder
		block.Append("[ReportEx " & DateTime.UtcNow.ToString("yyyy-MM-dd'T'HH:mm:ss'Z'") & "]" & vbLf)
		For Each field As XElement In request.Elements
			block.Append(field.Name.LocalName & ": " & field.Value.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbLf, vbLf & vbTab) & vbLf)
		Next
		File.AppendAllText(store, block.Append(vbLf).ToString)
		Console.WriteLine("Kept a report: " & request.Element(Tempuri + "aType")?.Value)
	End Sub
End Module
