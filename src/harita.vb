Imports eyaz.eyazdll4

''' <summary>
''' Masa Yerleşim Haritası (menu A01_07, button B_Yerles): the tables of the chosen area as xpmasa
''' tiles over the area's picture (men_masayer.a_harita). Dragging a tile with the left button
''' moves it, with the right button resizes it; letting go saves a_x, a_y, a_w, a_h of men_masa.
''' A table never placed (a_w empty) starts in a row-by-row layout.
''' </summary>
Public Class harita

    Private Tasinan As xpmasa = Nothing
    Private Boyutla As Boolean
    Private Baslangic As Point
    Private Ilk As Rectangle

    Private Sub harita_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LCD_doldur(SQL_TABLO("SELECT a_id, a_adi FROM " & KUL.tfrm & "men_masayer ORDER BY a_sira, a_adi", "T", False, False, False), "a_id", "a_adi", ComboBox1)
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedValue IsNot Nothing AndAlso IsNumeric(ComboBox1.SelectedValue) Then Yukle(ComboBox1.SelectedValue)
    End Sub

    ''' <summary>Lays the tables of area Yer on its map.</summary>
    Public Sub Yukle(Yer As Long)
        Panel2.Controls.Clear()
        Panel2.BackgroundImage = Nothing
        Dim Resim As String = VT_BILGI(KUL.tfrm & "men_masayer", "a_id", "a_harita", Yer)
        If Resim <> "" AndAlso VAR_MI(Resim) Then Panel2.BackgroundImage = Image.FromFile(Resim)
        Dim T As DataTable = SQL_TABLO("SELECT a_id, a_kod, a_adi, a_x, a_y, a_w, a_h FROM " & KUL.tfrm & "men_masa WHERE a_yerid = @y ORDER BY a_sira, a_id",
            New Dictionary(Of String, Object) From {{"@y", CInt(Yer)}})
        For I As Integer = 0 To T.Rows.Count - 1
            Dim M As New xpmasa
            M.Tag = NULN(T, I, "a_id")
            M.Label_ustsol.Text = NULA(T, I, "a_kod")
            M.LABEL_masa.Text = NULA(T, I, "a_adi")
            If NULN(T, I, "a_w") > 0 Then
                M.SetBounds(NULN(T, I, "a_x"), NULN(T, I, "a_y"), NULN(T, I, "a_w"), NULN(T, I, "a_h"))
            Else
                M.Location = New Point(10 + (I Mod 5) * (M.Width + 10), 10 + (I \ 5) * (M.Height + 10))
            End If
            Fareye_Bagla(M)
            Panel2.Controls.Add(M)
        Next
    End Sub

    ''' <summary>The tile and every control on it answer the mouse.</summary>
    Private Sub Fareye_Bagla(C As Control)
        AddHandler C.MouseDown, AddressOf Masa_MouseDown
        AddHandler C.MouseMove, AddressOf Masa_MouseMove
        AddHandler C.MouseUp, AddressOf Masa_MouseUp
        For Each A As Control In C.Controls
            Fareye_Bagla(A)
        Next
    End Sub

    Private Function Panelde(sender As Object, e As MouseEventArgs) As Point
        Return Panel2.PointToClient(CType(sender, Control).PointToScreen(e.Location))
    End Function

    Public Sub Masa_MouseDown(sender As Object, e As MouseEventArgs)
        Dim C As Control = sender
        Do Until TypeOf C Is xpmasa
            C = C.Parent
        Loop
        Tasinan = C
        Boyutla = (e.Button = MouseButtons.Right)
        Baslangic = Panelde(sender, e)
        Ilk = Tasinan.Bounds
        Tasinan.BringToFront()
    End Sub

    Public Sub Masa_MouseMove(sender As Object, e As MouseEventArgs)
        If Tasinan Is Nothing Then Exit Sub
        Dim P As Point = Panelde(sender, e)
        If Boyutla Then
            Tasinan.Size = New Size(Math.Max(40, Ilk.Width + P.X - Baslangic.X), Math.Max(40, Ilk.Height + P.Y - Baslangic.Y))
        Else
            Tasinan.Location = New Point(Math.Max(0, Ilk.X + P.X - Baslangic.X), Math.Max(0, Ilk.Y + P.Y - Baslangic.Y))
        End If
    End Sub

    Public Sub Masa_MouseUp(sender As Object, e As MouseEventArgs)
        If Tasinan Is Nothing Then Exit Sub
        Konum_Kaydet(Tasinan)
        Tasinan = Nothing
    End Sub

    ''' <summary>Saves where the tile stands (map coordinates, scrolling taken off) and its size.</summary>
    Public Function Konum_Kaydet(M As xpmasa) As Boolean
        Return SQL_KOS("UPDATE " & KUL.tfrm & "men_masa SET a_x = @x, a_y = @y, a_w = @w, a_h = @h WHERE a_id = @id",
            New Dictionary(Of String, Object) From {{"@x", M.Left - Panel2.AutoScrollPosition.X}, {"@y", M.Top - Panel2.AutoScrollPosition.Y},
                                                    {"@w", M.Width}, {"@h", M.Height}, {"@id", CInt(M.Tag)}})
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Close()
    End Sub
End Class
