Imports System.Reflection

Public Class FrmMainTests

    ' Raises a control's event as Windows Forms does, through its protected On... method.
    Private Shared Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Private Shared Function ShowMain() As frmMain
        Dim frm As New frmMain
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ' Acts on the 受付Ｎｏ設定 dialog once its modal loop runs.
    Private Shared Sub OnDialog(action As Action(Of frmUkeNo))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim dlg = Application.OpenForms.OfType(Of frmUkeNo)().FirstOrDefault(Function(f) f.Visible)
                               If dlg Is Nothing Then Exit Sub
                               t.Stop()
                               action(dlg)
                           End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub OpensIdle()
        Using frm = ShowMain()
            Assert.Equal("展示会ＱＲコード受付", frm.Text)
            Assert.Equal("QRコードをリーダーにかざしてください", frm.Label1.Text)
            Assert.Equal("1", frm.lblUkeNo.Text)
            Assert.Equal("", frm.lblCorp.Text & frm.lblName.Text & frm.lblColor.Text)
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
            Dim strTitle = ""
            OnDialog(Sub(dlg)
                         strTitle = dlg.Text
                         dlg.numNo.Value = 3
                         dlg.cmdSettei.PerformClick()
                     End Sub)
            Raise(frm.lblUkeNo, "OnClick", EventArgs.Empty)
            Assert.Equal("受付Ｎｏ設定", strTitle)
            Assert.Equal("3", frm.lblUkeNo.Text)

            OnDialog(Sub(dlg)
                         dlg.numNo.Value = 5
                         dlg.Close()
                     End Sub)
            Raise(frm.lblUkeNo, "OnClick", EventArgs.Empty)
            Assert.Equal("3", frm.lblUkeNo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TickBlinksTheArrowAndKeepsFocusInTheQrBox()
        Using frm = ShowMain()
            frm.cmdSend.Select()
            Dim blnVisible = frm.picArrow.Visible
            Raise(frm.Timer1, "OnTick", EventArgs.Empty)
            Assert.NotEqual(blnVisible, frm.picArrow.Visible)
            Assert.Same(frm.txtQR, frm.ActiveControl)
        End Using
    End Sub
End Class
