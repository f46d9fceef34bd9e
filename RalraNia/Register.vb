Public Class Register

    ''' <summary>
    ''' No key can be entered here: the dialog offers the purchase page (with the stored order id,
    ''' as ButtonItem20 does) and the trial stays in force.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Process.Start("http://shareit.com/purchase.html?sdcaffid=AFFILIATE_ID&sdcpaytp=TO&sdcpid=PUBLISHER_ID&prodid=PRODUCT_ID&sdcback=http%3A%2F%2Fwww%2Eshop%2Eexample%2FMailVerifier%2Ehtm" & My.Settings.orderid)
    End Sub

End Class
