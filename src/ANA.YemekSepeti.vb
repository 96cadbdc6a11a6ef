Imports eyaz.eyazdll4

''' <summary>
''' The main window's Yemek Sepeti items: orders, restaurant summary, settings, and Timer2, which
''' polls the service for new orders.
''' </summary>
Partial Public Class ANA

    Private Sub SiparişlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SiparişlerToolStripMenuItem.Click
        If yemekSepetiRestorani Is Nothing Then
            MKUTU("Yemek Sepeti bağlantısı yok. Yemek Sepeti Ayarları'nı kontrol edin.", "T", "Uyarı")
            Exit Sub
        End If
        Dim A As New YemekSepetiSiparisYonetimi
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        ' Maximizing the form also refreshes its order list.
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    Private Sub RestoranÖzetiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestoranÖzetiToolStripMenuItem.Click
        If yemekSepetiRestorani Is Nothing Then
            MKUTU("Yemek Sepeti bağlantısı yok. Yemek Sepeti Ayarları'nı kontrol edin.", "T", "Uyarı")
            Exit Sub
        End If
        ' The pending state and service time start from the loaded ones, so the form's send button
        ' sends only what is changed on it.
        yemekSepetiRestorani.ReverseChanges()
        Dim A As New YemekSepetiOzet
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    ''' <summary>
    ''' After saving, connects again with the new settings as Ana_Load does. The old restaurant
    ''' object is not disposed: that would close the client all of them share.
    ''' </summary>
    Private Sub YemekSepetiAyarlarıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YemekSepetiAyarlarıToolStripMenuItem.Click
        Dim A As New YemekSepetiAyarlari
        If A.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Timer2.Enabled = False
        yemekSepetiRestorani = Nothing
        yemekSepetiTanimlari = New YemekSepetiTanim(True)
        If yemekSepetiTanimlari.UserName <> "" And yemekSepetiTanimlari.Password <> "" Then
            Try
                yemekSepetiRestorani = New YemekSepetiRestoran(yemekSepetiTanimlari.UserName, yemekSepetiTanimlari.Password)
                Timer2.Interval = yemekSepetiTanimlari.Timer * 1000
                Timer2.Enabled = True
            Catch ex As Exception
                MKUTU("Yemek Sepeti'ne bağlanılamadı." & vbCrLf & ex.Message, "T", "Hata")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fetches the orders; when more of them wait for an answer (state 0) than at the last poll,
    ''' tells the user and acknowledges them to the service. An unreachable service is tried again
    ''' at the next tick.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Stop()
        Try
            yemekSepetiRestorani.RefreshRestaurantOrders(0)
            Dim BEKLEYEN = yemekSepetiRestorani.RestaurantOrders.Where(Function(S) Val(S.CurrentState) = 0).ToList
            If BEKLEYEN.Count > eskiSiparisSayisi Then
                BEKLEYEN.ForEach(Sub(S) YemekSepetiRestoran.MessageArrived(CInt(Val(S.MessageId))))
                Beep()
                MKUTU(BEKLEYEN.Count - eskiSiparisSayisi & " yeni Yemek Sepeti siparişi geldi. Onay bekleyen sipariş: " & BEKLEYEN.Count, "T", "Yemek Sepeti")
            End If
            eskiSiparisSayisi = BEKLEYEN.Count
        Catch ex As Exception
        Finally
            Timer2.Start()
        End Try
    End Sub

End Class
