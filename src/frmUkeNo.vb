''' <summary>
''' Modal dialog for editing a number: OpenForm loads it into numNo and returns the new value once
''' cmdSettei is clicked.
''' </summary>
Public Class frmUkeNo

    Private mintNo As Integer

    Public Function OpenForm(intNo As Integer) As Integer
        mintNo = intNo
        numNo.Value = intNo
        Me.ShowDialog()
        Return mintNo
    End Function

    Private Sub cmdSettei_Click(sender As Object, e As EventArgs) Handles cmdSettei.Click
        mintNo = Convert.ToInt32(numNo.Value)
        Me.Close()
    End Sub
End Class
