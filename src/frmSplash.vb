Public NotInheritable Class frmSplash

    '　閉じる
    Private Sub frmSplash_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '表示を反映させる（Monoでは表示される前に閉じられるため）
        Application.DoEvents()
        '再描画
        Me.Refresh()
        'スレッドを一時停止
        Threading.Thread.Sleep(3000)
    End Sub

    '　起動
    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.lblVersion.Text = "Version " & String.Format("{0}.{1:00}.{2:0000}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Revision)
        Me.lblCompanyProduct.Text = My.Application.Info.CompanyName
        Me.lblProductName.Text = My.Application.Info.ProductName
        Me.lblCompany.Text = My.Application.Info.CompanyName
        Me.lblCopyright.Text = My.Application.Info.Copyright
        '警告
        Me.lblWarning.Text = "この製品は、日本国著作権法および国際条約により保護されています。" & _
                                   "この製品の全部または一部を無断で複製したり､無断で複製物を頒布すると､" & _
                                   "著作権の侵害となりますのでご注意ください｡"
    End Sub
End Class
