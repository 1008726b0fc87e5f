''' <summary>
''' サイズ変更: shows the calculator's scale and applies a new one from 20 to 300 %. キャンセル
''' closes the dialog through its DialogResult and changes nothing.
''' </summary>
Public Class Adjuster
    Private Sub Adjuster_Load(sender As Object, e As EventArgs) Handles Me.Load
        nudSize.Value = DBigCalculator.Scl
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        DBigCalculator.Scl = nudSize.Value
        DBigCalculator.lbSize.Text = DBigCalculator.Scl & "%"
        DBigCalculator.ChangeBCSize()
        Me.Close()
    End Sub
End Class
