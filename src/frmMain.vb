' Runs a reception screen that sends a scanned or typed code to the web service set as ApiURL and
' shows the reply. Pressing Enter in txtQR or clicking cmdSend passes the trimmed text to lcSend.
' lcSend uses the shared mintState to ignore input while busy, queries with cid and fid, the fid
' being lblUkeNo's text. It reads the JSON reply into a Hashtable and shows the outcome through
' lcDispLabel. Setting mintCountDown lets Timer1 restore the waiting message later, while the
' timer also blinks picArrow and keeps focus on txtQR.
Imports System.Web.Script.Serialization

Public Class frmMain
    Private Const mcstrMatiMessage As String = "QRコードをリーダーにかざしてください"
    Private Const mcstrShoriMessage As String = "処理中です"
    Private Const mcstrOKMessage As String = "受付されました"
    Private Const mcstrNGMessage As String = "受付に失敗しました"
    Private Const mcstrNG2 As String = "ユーザ登録情報がありません"
    Private Const mcstrNG3 As String = "ブースマスタがありません"
    Private Const mcstrNG4 As String = "予約情報がありません"

    ''' <summary>
    ''' 0 is waiting, 1 processing, 2 accepted and negative values are failures; lcDispLabel chooses
    ''' its text from this value.
    ''' </summary>
    Private mintState As Integer = 0

    Private mfrmUkeNo As New frmUkeNo

    Private mobjJsSerializer As New JavaScriptSerializer

    ''' <summary>
    ''' -1 means no reset is pending; lcSend sets 10 and each tick subtracts one.
    ''' </summary>
    Private mintCountDown As Integer = -1     '状態表示の残時間

    Private Sub cmdSend_Click(sender As Object, e As EventArgs) Handles cmdSend.Click
        '手入力用処理
        lcSend(txtQR.Text.Trim)
        txtQR.Clear()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If mintCountDown > 0 Then
            mintCountDown -= 1
        End If
        ' The count stops at 0, so from then on every tick shows the waiting text for mintState 0.
        If mintCountDown = 0 Then
            lcDispLabel()
            Application.DoEvents()
        End If
        picArrow.Visible = Not picArrow.Visible


        ' Focus is taken back so that scanner keystrokes always land in txtQR.
        If Not txtQR.Focused Then
            txtQR.Focus()
        End If

    End Sub

    Private Sub lcDispLabel()
        Select Case mintState
            Case 0
                Label1.Text = mcstrMatiMessage
                lblColor.Text = ""
                lblCorp.Text = ""
                lblName.Text = ""
            Case 1
                Label1.Text = mcstrShoriMessage
                lblColor.Text = ""
                lblCorp.Text = ""
                lblName.Text = ""

            ' The detail labels are left as they are, because lcSend fills them before it sets
            ' this state.
            Case 2
                Label1.Text = mcstrOKMessage

            Case -1
                Label1.Text = mcstrNGMessage
                lblColor.Text = ""
                lblCorp.Text = ""
                lblName.Text = ""

            Case -2
                Label1.Text = mcstrNG2
                lblColor.Text = ""
                lblCorp.Text = ""
                lblName.Text = ""

            Case -3
                Label1.Text = mcstrNG3
                lblColor.Text = ""
                lblCorp.Text = ""
                lblName.Text = ""

            Case -4
                Label1.Text = mcstrNG4
                lblColor.Text = ""
                lblCorp.Text = ""
                lblName.Text = ""

        End Select
    End Sub

    Private Sub lcSend(strCid As String)
        ' DoEvents below can deliver another Enter during a request, and this guard drops it.
        If mintState <> 0 Then Exit Sub
        mintState = 1
        lcDispLabel()
        ' Lets the processing message paint before GetResponse blocks the UI thread.
        Application.DoEvents()

        Dim strApiURLCALL As String = System.Configuration.ConfigurationManager.AppSettings("ApiURL")

        Dim fid = lblUkeNo.Text
        Dim enc = System.Text.Encoding.UTF8
        Dim targetURL As String = strApiURLCALL & "?cid=" & strCid & "&fid=" & fid
        Dim http As System.Net.WebRequest = System.Net.WebRequest.Create(targetURL)
        Dim objStr As String
        Try
            Dim res As System.Net.WebResponse = http.GetResponse()
            Using stream As System.IO.Stream = res.GetResponseStream()
                Using sr As New System.IO.StreamReader(stream, enc)
                    objStr = sr.ReadToEnd()
                End Using
            End Using
        Catch ex As System.Net.WebException
            ' An unreachable service, a timeout or an HTTP error status answers no State, which is
            ' the general failure below.
            objStr = "{}"
        End Try

        ' A missing key leaves its field empty, and appending "" turns a null value into an empty
        ' string.
        Dim objHash As Hashtable = mobjJsSerializer.Deserialize(Of Hashtable)(objStr)

        Dim state As String = ""
        Dim userName As String = ""
        Dim corp As String = ""
        Dim colorName As String = ""
        Dim nameKana As String = ""
        Dim pos As String = ""

        If objHash.ContainsKey("State") Then
            state = objHash.Item("State") & ""
        End If
        If objHash.ContainsKey("Name") Then
            userName = objHash.Item("Name") & ""
        End If
        If objHash.ContainsKey("Corporation") Then
            corp = objHash.Item("Corporation") & ""
        End If
        If objHash.ContainsKey("Color") Then
            colorName = objHash.Item("Color") & ""
        End If
        If objHash.ContainsKey("Name_Kana") Then
            nameKana = objHash.Item("Name_Kana")
        End If
        If objHash.ContainsKey("Position") Then
            pos = objHash.Item("Position")
        End If


        ' "1" is accepted; "2", "3" and "4" each select their own message; any other value,
        ' including an empty one, gives the general failure.
        If state = "1" Then
            mintState = 2
            lblCorp.Text = corp & " " & pos
            lblName.Text = userName & "(" & nameKana & ") 様"
            lblColor.Text = "ストラップ:" & colorName
            ' Removing 色 lets both 緑色 and 緑 pick green; any unknown name shows in magenta.
            Dim strColor = colorName.Replace("色", "")
            Select Case strColor
                Case "緑"
                    lblColor.ForeColor = Color.Green
                Case "青"
                    lblColor.ForeColor = Color.RoyalBlue
                Case "黄"
                    lblColor.ForeColor = Color.Orange
                Case "白"
                    lblColor.ForeColor = Color.Black
                Case "赤"
                    lblColor.ForeColor = Color.Red
                Case "水"
                    lblColor.ForeColor = Color.DeepSkyBlue
                Case Else
                    lblColor.ForeColor = Color.Magenta
            End Select
        ElseIf state = "2" Then
            mintState = -2
        ElseIf state = "3" Then
            mintState = -3
        ElseIf state = "4" Then
            mintState = -4
        Else
            mintState = -1
        End If

        ' The result is painted first; mintState returns to 0 at once, so the next scan is
        ' accepted while the result stays on screen.
        lcDispLabel()
        Application.DoEvents()
        mintState = 0

        'CountDown設定
        mintCountDown = 10
    End Sub

    Private Sub lblUkeNo_Click(sender As Object, e As EventArgs) Handles lblUkeNo.Click
        ' The label text is passed as the dialog's Integer argument, and the number the dialog
        ' returns replaces it.
        lblUkeNo.Text = mfrmUkeNo.OpenForm(lblUkeNo.Text)
    End Sub

    Private Sub txtQR_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQR.KeyDown
        'ENTERキー押下は送信処理
        If (e.KeyCode = Keys.Enter) Then
            lcSend(txtQR.Text.Trim)
            txtQR.Clear()
        End If
    End Sub

    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
        txtQR.Clear()
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '初期表示
        lblColor.Text = ""
        lblCorp.Text = ""
        lblName.Text = ""
    End Sub
End Class
