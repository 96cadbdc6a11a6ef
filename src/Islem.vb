Imports eyaz.eyazdll4

Public Class Islem
    ''' <summary>
    ''' Empty until a button is pressed; the caller matches these exact strings, dotted capitals
    ''' included.
    ''' </summary>
    Public SON As String = ""
    ''' <summary>
    ''' Closing a dialog only hides it (hiding alone leaves the other windows disabled under Mono), so the
    ''' caller can still read SON.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BTN_SIL.Click
        SON = "SİL"
        Me.Close()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BTN_MIK_DEG.Click
        SON = "MİKTAR"
        Me.Close()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles BTN_OZ_DEG.Click
        SON = "ÖZELLİK"
        Me.Close()
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles BTN_CIKIS.Click
        SON = "ÇIK"
        Me.Close()
    End Sub

    Private Sub Islem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub
End Class
