' Stand-in for the caller-ID box and its ActiveX library (AxCIDV5CALLERIDLib): no box is attached.
' A call is a line "line;number" (e.g. "1;05321234567") appended to the file callerid.txt in the
' program's working folder; once a second the file is taken and each of its lines raises Arama.
Namespace AxCIDV5CALLERIDLib

    Public Class AxCIDv5
        Public Event Arama(ByVal Hat As String, ByVal Numara As String)
        Public Dosya As String = "callerid.txt"
        Private WithEvents Saat As New Timer With {.Interval = 1000}

        Public Sub Baslat()
            Saat.Start()
        End Sub

        Public Sub Durdur()
            Saat.Stop()
        End Sub

        Private Sub Saat_Tick(sender As Object, e As EventArgs) Handles Saat.Tick
            If Not IO.File.Exists(Dosya) Then Exit Sub
            Dim Alinan As String = Dosya & ".alindi"
            Try
                IO.File.Delete(Alinan)
                IO.File.Move(Dosya, Alinan)
            Catch ex As IO.IOException
                Exit Sub
            End Try
            For Each Satir As String In IO.File.ReadAllLines(Alinan)
                Dim P() As String = Satir.Split(";"c)
                If P.Length >= 2 AndAlso P(1).Trim() <> "" Then RaiseEvent Arama(P(0).Trim(), P(1).Trim())
            Next
            IO.File.Delete(Alinan)
        End Sub
    End Class
End Namespace
