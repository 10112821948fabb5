' Stand-in for the fair's reception web service, which is not to be had here. It answers
' GET .../services/apexrest/qrlog?cid=<code>&fid=<reception number> with the JSON object that
' RSmartQR reads, computed from the booths and visitors in reception.json beside it.
Public Class ReceptionService
    Private ReadOnly mobjListener As New HttpListener
    Private ReadOnly mobjSerializer As New JavaScriptSerializer
    Private ReadOnly mobjBooths As ArrayList
    Private ReadOnly mobjVisitors As Dictionary(Of String, Object)

    Public Sub New(strPrefix As String)
        Dim strData = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "reception.json")
        Dim objData = mobjSerializer.Deserialize(Of Dictionary(Of String, Object))(File.ReadAllText(strData))
        mobjBooths = objData("Booths")
        mobjVisitors = objData("Visitors")
        mobjListener.Prefixes.Add(strPrefix)
    End Sub

    Public Sub Start()
        mobjListener.Start()
        Dim objThread As New Thread(AddressOf Serve)
        objThread.IsBackground = True
        objThread.Start()
    End Sub

    Private Sub Serve()
        Do
            Dim objContext = mobjListener.GetContext()
            Dim objRequest = objContext.Request
            Dim objResponse = objContext.Response
            If objRequest.HttpMethod = "GET" AndAlso objRequest.Url.AbsolutePath.EndsWith("/services/apexrest/qrlog") Then
                Dim cid = objRequest.QueryString("cid") & ""
                Dim fid = objRequest.QueryString("fid") & ""
                Dim objAnswer = Answer(cid, fid)
                Console.WriteLine("cid={0} fid={1} State={2}", cid, fid, objAnswer("State"))
                Dim bytBody = Text.Encoding.UTF8.GetBytes(mobjSerializer.Serialize(objAnswer))
                objResponse.ContentType = "application/json; charset=utf-8"
                objResponse.OutputStream.Write(bytBody, 0, bytBody.Length)
            Else
                objResponse.StatusCode = 404
            End If
            objResponse.Close()
        Loop
    End Sub

    ' State "2": no such visitor, "3": no such booth, "4": no reservation at that booth, "1": accepted.
    Private Function Answer(cid As String, fid As String) As Dictionary(Of String, Object)
        Dim objAnswer As New Dictionary(Of String, Object)
        If Not mobjVisitors.ContainsKey(cid) Then
            objAnswer("State") = "2"
        ElseIf Not mobjBooths.Contains(fid) Then
            objAnswer("State") = "3"
        Else
            Dim objVisitor As Dictionary(Of String, Object) = mobjVisitors(cid)
            If Not CType(objVisitor("Booths"), ArrayList).Contains(fid) Then
                objAnswer("State") = "4"
            Else
                objAnswer("State") = "1"
                For Each strKey In {"Name", "Name_Kana", "Corporation", "Position", "Color"}
                    objAnswer(strKey) = objVisitor(strKey)
                Next
            End If
        End If
        Return objAnswer
    End Function
End Class
