Imports eyaz.eyazdll4

''' <summary>
''' Asks why a line is cancelled (men_iptal_neden) and which authorised user approves it (user
''' code of tbl_user whose men_yetki_user.a_iptal is not XL_Hayir). DURUM is True when approved,
''' with the approving user in USER_ID and the reason in IPTAL_ID.
''' </summary>
Public Class Urun_Iptal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DURUM stays False when the form is closed by Vazgeç or by the window's close box. The caller
    ''' should read USER_ID and IPTAL_ID only when DURUM is True.
    ''' </summary>
    Public DURUM As Boolean = False
    Public USER_ID As Integer = 0
    Public IPTAL_ID As Integer = 0

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.T_Kullanici = New System.Windows.Forms.TextBox()
        Me.B_Onay = New System.Windows.Forms.Button()
        Me.B_Cikis = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 20)
        Me.Label1.Text = "İptal Nedeni"
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ListBox1.Location = New System.Drawing.Point(12, 32)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(376, 160)
        Me.ListBox1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 204)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Text = "Onaylayan Kullanıcı Kodu"
        '
        'T_Kullanici
        '
        Me.T_Kullanici.Location = New System.Drawing.Point(168, 201)
        Me.T_Kullanici.Name = "T_Kullanici"
        Me.T_Kullanici.Size = New System.Drawing.Size(220, 20)
        Me.T_Kullanici.TabIndex = 1
        '
        'B_Onay
        '
        Me.B_Onay.Location = New System.Drawing.Point(12, 240)
        Me.B_Onay.Name = "B_Onay"
        Me.B_Onay.Size = New System.Drawing.Size(180, 45)
        Me.B_Onay.TabIndex = 2
        Me.B_Onay.Text = "Onay"
        '
        'B_Cikis
        '
        Me.B_Cikis.Location = New System.Drawing.Point(208, 240)
        Me.B_Cikis.Name = "B_Cikis"
        Me.B_Cikis.Size = New System.Drawing.Size(180, 45)
        Me.B_Cikis.TabIndex = 3
        Me.B_Cikis.Text = "Vazgeç"
        '
        'Urun_Iptal
        '
        Me.AcceptButton = Me.B_Onay
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.B_Cikis)
        Me.Controls.Add(Me.B_Onay)
        Me.Controls.Add(Me.T_Kullanici)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Urun_Iptal"
        Me.Text = "Ürün İptal"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T_Kullanici As System.Windows.Forms.TextBox
    Friend WithEvents B_Onay As System.Windows.Forms.Button
    Friend WithEvents B_Cikis As System.Windows.Forms.Button

    Private Sub Urun_Iptal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBox1.DisplayMember = "a_adi"
        ListBox1.ValueMember = "a_id"
        ' The list shows a_adi and gives a_id as SelectedValue. Reasons are sorted by a_kod first
        ' and then by name.
        ListBox1.DataSource = SQL_TABLO("SELECT a_id, a_adi FROM " & KUL.tfrm & "men_iptal_neden ORDER BY a_kod, a_adi", "T", False, False, False)
        ' Binding a DataSource selects its first row. Clearing the selection here makes B_Onay
        ' refuse until a reason is really picked.
        ListBox1.SelectedIndex = -1
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    ''' <summary>
    ''' Enter in the user code box also runs this, because B_Onay is the form's AcceptButton.
    ''' </summary>
    Private Sub B_Onay_Click(sender As Object, e As EventArgs) Handles B_Onay.Click
        If ListBox1.SelectedIndex < 0 Then
            MKUTU("İptal nedeni seçiniz.", "T", "Uyarı")
            Exit Sub
        End If
        ' The user is looked up by the trimmed code. The LEFT JOIN still returns a user who has no
        ' men_yetki_user row, with a_iptal empty. If there are several rows for one code, only the
        ' first is read below.
        Dim T As DataTable = SQL_TABLO("SELECT U.a_id, Y.a_iptal FROM tbl_user AS U LEFT JOIN " & KUL.tfrm & "men_yetki_user AS Y ON Y.a_userid = U.a_id WHERE U.a_kod = @kod",
                                       New Dictionary(Of String, Object) From {{"@kod", Trim(T_Kullanici.Text)}})
        ' An unknown code gives no rows and is refused. So is a user whose a_iptal equals
        ' XL_Hayir. The code box is cleared and focused for another try, and the form stays open.
        If T.Rows.Count = 0 OrElse NULA(T, 0, "a_iptal") = XL_Hayir Then
            MKUTU("Kullanıcının iptal yetkisi yok.", "T", "Uyarı")
            T_Kullanici.Text = ""
            T_Kullanici.Focus()
            Exit Sub
        End If
        DURUM = True
        ' USER_ID and IPTAL_ID are filled only on this path. IPTAL_ID is the a_id of the chosen
        ' reason, passed through Val.
        USER_ID = NULN(T, 0, "a_id")
        IPTAL_ID = Val(ListBox1.SelectedValue)
        Me.Close()
    End Sub

    Private Sub B_Cikis_Click(sender As Object, e As EventArgs) Handles B_Cikis.Click
        DURUM = False
        Me.Close()
    End Sub
End Class
