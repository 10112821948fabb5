Imports System.Reflection

Public Class FrmMainTests

    ' Starts the stand-in of the reception service where App.config's ApiURL points.
    Shared Sub New()
        Dim objUri As New Uri(Configuration.ConfigurationManager.AppSettings("ApiURL"))
        Dim objService As New ReceptionStub.ReceptionService(objUri.GetLeftPart(UriPartial.Authority) & "/")
        objService.Start()
        Net.WebRequest.RegisterPrefix(objUri.AbsoluteUri & "?cid=QR9999", New FailingService)
    End Sub

    ' Sends the program's request for the code QR9999 to a path where the stand-in answers 404,
    ' as a service that fails does.
    Private Class FailingService
        Implements Net.IWebRequestCreate

        Public Function Create(objUri As Uri) As Net.WebRequest Implements Net.IWebRequestCreate.Create
            Return Net.WebRequest.Create(New Uri(objUri, "/none"))
        End Function
    End Class

    ' Raises a control's event as Windows Forms does, through its protected On... method.
    Private Shared Sub Raise(target As Object, method As String, e As EventArgs)
        ' The lookup matches the parameter type exactly, so a KeyEventArgs finds
        ' OnKeyDown(KeyEventArgs) and an EventArgs finds OnClick or OnTick. NonPublic is needed
        ' because these methods are protected.
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Private Shared Function ShowMain() As frmMain
        Dim frm As New frmMain
        frm.Show()
        ' DoEvents handles the messages queued by Show before the tests read the form's state.
        Application.DoEvents()
        Return frm
    End Function

    ' Reads a code as a QR reader does: the code, then Enter.
    Private Shared Sub Scan(frm As frmMain, strCode As String)
        frm.txtQR.Text = strCode
        ' Calling OnKeyDown directly skips key message routing, so the form's KeyDown handling
        ' runs even when the text box has no focus.
        Raise(frm.txtQR, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    Private Shared Sub AssertPanelEmpty(frm As frmMain)
        ' Concatenating the three labels lets one assertion check that all of them are empty.
        Assert.Equal("", frm.lblCorp.Text & frm.lblName.Text & frm.lblColor.Text)
    End Sub

    ' Clicks the reception number; in the 受付Ｎｏ設定 dialog that opens, enters intNo, then presses
    ' 設定 or closes the dialog. Returns the dialog's title.
    Private Shared Function SetReceptionNumber(frm As frmMain, intNo As Integer, blnSettei As Boolean) As String
        Dim strTitle = ""
        ' strTitle is set inside the tick handler, yet it is read after Raise returns. This works
        ' only when the click shows the dialog modally, because then the dialog's own message loop
        ' runs these ticks before Raise returns.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim dlg = Application.OpenForms.OfType(Of frmUkeNo)().FirstOrDefault(Function(f) f.Visible)
                               ' Until the dialog is visible, a tick leaves the timer running so
                               ' that a later tick can try again.
                               If dlg Is Nothing Then Exit Sub
                               ' Stopping the timer first makes the handler act once, even if
                               ' closing the dialog pumps more ticks.
                               t.Stop()
                               strTitle = dlg.Text
                               ' NumericUpDown throws if intNo lies outside its Minimum to Maximum
                               ' range.
                               dlg.numNo.Value = intNo
                               If blnSettei Then dlg.cmdSettei.PerformClick() Else dlg.Close()
                           End Sub
        t.Start()
        Raise(frm.lblUkeNo, "OnClick", EventArgs.Empty)
        Return strTitle
    End Function

    <Fact>
    Public Sub OpensIdle()
        Using frm = ShowMain()
            Assert.Equal("展示会ＱＲコード受付", frm.Text)
            Assert.Equal("QRコードをリーダーにかざしてください", frm.Label1.Text)
            Assert.Equal("1", frm.lblUkeNo.Text)
            AssertPanelEmpty(frm)
            Assert.Same(frm.txtQR, frm.ActiveControl)
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheQrBox()
        Using frm = ShowMain()
            frm.txtQR.Text = "QR0001"
            frm.cmdClear.PerformClick()
            Assert.Equal("", frm.txtQR.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReceptionNumberIsSetOnlyBySettei()
        Using frm = ShowMain()
            Assert.Equal("受付Ｎｏ設定", SetReceptionNumber(frm, 3, True))
            Assert.Equal("3", frm.lblUkeNo.Text)
            SetReceptionNumber(frm, 5, False)
            Assert.Equal("3", frm.lblUkeNo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TickBlinksTheArrowAndKeepsFocusInTheQrBox()
        Using frm = ShowMain()
            ' Focus is moved away first, so finding it back in txtQR proves that the tick put it
            ' there.
            frm.cmdSend.Select()
            Dim blnVisible = frm.picArrow.Visible
            Raise(frm.Timer1, "OnTick", EventArgs.Empty)
            Assert.NotEqual(blnVisible, frm.picArrow.Visible)
            Assert.Same(frm.txtQR, frm.ActiveControl)
        End Using
    End Sub

    <Fact>
    Public Sub ReceivesAVisitorByEnterThenAtOnceBySend()
        Using frm = ShowMain()
            Scan(frm, "QR0001")
            Assert.Equal("受付されました", frm.Label1.Text)
            Assert.Equal("山田商事株式会社 営業部長", frm.lblCorp.Text)
            Assert.Equal("山田 太郎(ヤマダ タロウ) 様", frm.lblName.Text)
            Assert.Equal("ストラップ:緑色", frm.lblColor.Text)
            Assert.Equal(Color.Green, frm.lblColor.ForeColor)
            Assert.Equal("", frm.txtQR.Text)

            frm.txtQR.Text = "QR0002"
            ' This sends the code by the button, without Enter, and expects the same result at
            ' once.
            frm.cmdSend.PerformClick()
            Assert.Equal("佐藤 花子(サトウ ハナコ) 様", frm.lblName.Text)
            Assert.Equal("", frm.txtQR.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StrapColourRules()
        Using frm = ShowMain()
            Scan(frm, "QR0002")
            Assert.Equal("ストラップ:白", frm.lblColor.Text)
            Assert.Equal(Color.Black, frm.lblColor.ForeColor)
            Scan(frm, "QR0003")
            Assert.Equal(Color.Magenta, frm.lblColor.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub FailuresShowTheirMessageAndAnEmptyPanel()
        Using frm = ShowMain()
            For Each objCase In {({"QR9999", "受付に失敗しました"}), ({"", "ユーザ登録情報がありません"}), ({"QR0004", "予約情報がありません"})}
                ' Each case first fills the panel with an accepted visitor, so the empty-panel
                ' check shows that the failure cleared it.
                Scan(frm, "QR0001")
                ' QR9999 goes through FailingService and gets a 404. The test expects the empty
                ' code to give the no-visitor message and QR0004 the no-reservation message.
                Scan(frm, objCase(0))
                Assert.Equal(objCase(1), frm.Label1.Text)
                AssertPanelEmpty(frm)
            Next

            Scan(frm, "QR0001")
            SetReceptionNumber(frm, 3, True)
            Scan(frm, "QR0001")
            Assert.Equal("ブースマスタがありません", frm.Label1.Text)
            AssertPanelEmpty(frm)
        End Using
    End Sub

    <Fact>
    Public Sub TenTicksAfterAResultBringBackIdle()
        Using frm = ShowMain()
            Scan(frm, "QR0001")
            ' Nine ticks keep the result on screen and the tenth brings back the idle screen, so a
            ' result is shown for exactly ten ticks.
            For intTick = 1 To 9
                Raise(frm.Timer1, "OnTick", EventArgs.Empty)
            Next
            Assert.Equal("受付されました", frm.Label1.Text)
            Raise(frm.Timer1, "OnTick", EventArgs.Empty)
            Assert.Equal("QRコードをリーダーにかざしてください", frm.Label1.Text)
            AssertPanelEmpty(frm)
        End Using
    End Sub
End Class
