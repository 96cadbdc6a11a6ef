Imports eyaz.eyazdll4

''' <summary>
''' Sipariş Takibi (menu A02_11, button B_Siptakip): the open delivery orders (package bill lines,
''' men_adisyon.a_durum) one row per order and state, and an order moved to its next state:
''' Bekleyen → Mutfakta → Sevkiyatta → Tamamlanan, the move stamped with date, time and user
''' (a_m…, a_s…, a_t… columns).
''' </summary>
Public Class SIPARIS_1
    Inherits System.Windows.Forms.Form

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Lists open delivery orders from men_adisyon, one row per order and line state, optionally
    ''' narrowed to the state chosen in CB_Durum, and moves the chosen row's lines one state
    ''' forward. Durumlar gives the order that both the filter and the move rely on: a state's
    ''' position picks its successor and the letter of the stamp columns it fills. Listele runs when
    ''' the combo gets its first selection on load, on a state change, on Yenile and after each
    ''' update the move sends.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form, bileşen listesini temizler.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CB_Durum = New System.Windows.Forms.ComboBox()
        Me.B_Yenile = New System.Windows.Forms.Button()
        Me.B_Ilerle = New System.Windows.Forms.Button()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.B_Ilerle)
        Me.Panel1.Controls.Add(Me.B_Yenile)
        Me.Panel1.Controls.Add(Me.CB_Durum)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 52)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "Durum"
        '
        'CB_Durum
        '
        Me.CB_Durum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Durum.Location = New System.Drawing.Point(70, 14)
        Me.CB_Durum.Name = "CB_Durum"
        Me.CB_Durum.Size = New System.Drawing.Size(160, 21)
        Me.CB_Durum.TabIndex = 0
        '
        'B_Yenile
        '
        Me.B_Yenile.Location = New System.Drawing.Point(240, 8)
        Me.B_Yenile.Name = "B_Yenile"
        Me.B_Yenile.Size = New System.Drawing.Size(120, 36)
        Me.B_Yenile.TabIndex = 1
        Me.B_Yenile.Text = "Yenile"
        '
        'B_Ilerle
        '
        Me.B_Ilerle.Location = New System.Drawing.Point(366, 8)
        Me.B_Ilerle.Name = "B_Ilerle"
        Me.B_Ilerle.Size = New System.Drawing.Size(180, 36)
        Me.B_Ilerle.TabIndex = 2
        Me.B_Ilerle.Text = "Sonraki Duruma Geçir"
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV1.BackgroundColor = System.Drawing.Color.White
        Me.DGV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV1.MultiSelect = False
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.RowHeadersVisible = False
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV1.TabIndex = 1
        '
        'SIPARIS_1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "SIPARIS_1"
        Me.Text = "Sipariş Takibi"
        Me.Panel1.ResumeLayout(False)
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CB_Durum As System.Windows.Forms.ComboBox
    Friend WithEvents B_Yenile As System.Windows.Forms.Button
    Friend WithEvents B_Ilerle As System.Windows.Forms.Button
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView

    ''' <summary>The states in their order; "Tümü" (index 0) lists every open order.</summary>
    Private Function Durumlar() As String()
        ' Order matters: B_Ilerle takes index + 1 as the next state and index as the position in
        ' "mst".
        Return {XL_Bekleyen, XL_Mutfakta, XL_Sevkiyatta, XL_Tamamlanan}
    End Function

    Private Sub SIPARIS_1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' "Tümü" sits at combo index 0, so a state's combo index is its Durumlar index plus one.
        CB_Durum.Items.Add(Sozlukde_Bul("Tümü", L_LISAN))
        CB_Durum.Items.AddRange(Durumlar())
        ' Moving the index from -1 to 0 raises SelectedIndexChanged, which loads the first list.
        CB_Durum.SelectedIndex = 0
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    ''' <summary>
    ''' Yenile shares this handler, so it reloads with the current filter.
    ''' </summary>
    Private Sub CB_Durum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Durum.SelectedIndexChanged, B_Yenile.Click
        Listele()
    End Sub

    ''' <summary>One row per delivery order and state of its lines, the oldest order first.</summary>
    Public Sub Listele()
        Dim SQL As String = "SELECT A.a_master_id, A.a_mid, C.a_adi AS a_cadi, C.a_ftel, A.a_durum, SUM(A.a_tut) AS a_tutar"
        SQL &= " FROM " & KUL.tfrm & "men_adisyon AS A LEFT JOIN " & KUL.tfrm & "cari AS C ON C.a_id = A.a_cid"
        ' Lines whose a_durum is none of the four states never appear, whatever the filter.
        SQL &= " WHERE A.a_yer = @y AND A.a_durum IN (@d0, @d1, @d2, @d3)"
        Dim PRM As New Dictionary(Of String, Object) From {{"@y", XL_PaketAdisyon}}
        For I As Integer = 0 To 3
            PRM.Add("@d" & I, Durumlar()(I))
        Next
        ' The filter uses the combo text itself, which is the state name stored in a_durum.
        If CB_Durum.SelectedIndex > 0 Then
            SQL &= " AND A.a_durum = @s"
            PRM.Add("@s", CB_Durum.Text)
        End If
        ' With a_durum in the grouping, an order whose lines are in two states shows as two rows,
        ' each moved on its own.
        SQL &= " GROUP BY A.a_master_id, A.a_mid, C.a_adi, C.a_ftel, A.a_durum ORDER BY A.a_master_id"
        DGV1.DataSource = SQL_TABLO(SQL, PRM)
        ' With no columns returned there is nothing to rename, and the named lookups below would
        ' find no column.
        If DGV1.Columns.Count = 0 Then Exit Sub
        ' Hidden but still read by B_Ilerle to pick the order's lines.
        DGV1.Columns("a_mid").Visible = False
        DGV1.Columns("a_master_id").HeaderText = "Sipariş No"
        DGV1.Columns("a_cadi").HeaderText = "Müşteri"
        DGV1.Columns("a_ftel").HeaderText = "Telefon"
        DGV1.Columns("a_durum").HeaderText = "Durum"
        DGV1.Columns("a_tutar").HeaderText = "Tutar"
        DGV1.Columns("a_tutar").DefaultCellStyle.Format = "N2"
    End Sub

    ''' <summary>
    ''' The chosen order's lines in the chosen state go to the next state, stamped with the time and
    ''' user of that state; a completed order stays completed (it is closed by its payment).
    ''' </summary>
    Private Sub B_Ilerle_Click(sender As Object, e As EventArgs) Handles B_Ilerle.Click
        If DGV1.CurrentRow Is Nothing Then Exit Sub
        ' An empty cell becomes "", which is not found in Durumlar and stops the move.
        Dim Eski As String = DGV1.CurrentRow.Cells("a_durum").Value.ToString
        Dim Sira As Integer = Array.IndexOf(Durumlar(), Eski)
        ' Tamamlanan (index 3) has no next state, and an unknown state gives -1.
        If Sira < 0 Or Sira >= 3 Then Exit Sub
        ' Bekleyen fills a_mtarih, a_msaat and a_muserid as lines go to Mutfakta; Mutfakta fills
        ' the a_s columns; Sevkiyatta fills the a_t columns.
        Dim Alan As String = "mst".Substring(Sira, 1)
        ' The old state in the WHERE makes the update touch only lines still in it, so a row
        ' another user has already moved changes nothing.
        SQL_KOS("UPDATE " & KUL.tfrm & "men_adisyon SET a_durum = @y, a_" & Alan & "tarih = @t, a_" & Alan & "saat = @s, a_" & Alan & "userid = @u" &
                " WHERE a_master_id = @a AND a_mid = @m AND a_durum = @e",
                New Dictionary(Of String, Object) From {{"@y", Durumlar()(Sira + 1)}, {"@t", Today}, {"@s", Now}, {"@u", CInt(Val(KUL.KOD))},
                                                        {"@a", CInt(DGV1.CurrentRow.Cells("a_master_id").Value)}, {"@m", CInt(DGV1.CurrentRow.Cells("a_mid").Value)}, {"@e", Eski}})
        ' Reloading shows the new state, or drops the row when a filter is set.
        Listele()
    End Sub
End Class
