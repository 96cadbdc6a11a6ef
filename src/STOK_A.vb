''' <summary>
''' New stock card for a code that the stock lookup did not find; the caller puts the code in
''' TextBox1 (code) and TextBox2 (name). Button1 saves the card (with unit and sale price) in
''' stok; the caller then finds it with ST_KART.BUL.
''' </summary>
Public Class STOK_A
    Inherits System.Windows.Forms.Form

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Takes a code, name, unit and sale price, and on Kaydet inserts one stock card. The code must
    ''' be non-empty and unknown to ST_KART.BUL. The form closes only after a successful insert, or
    ''' on Vazgeç.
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Kodu"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(98, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Adı"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(98, 38)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(300, 20)
        Me.TextBox2.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Birimi"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(98, 64)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 5
        Me.TextBox3.Text = "ADET"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Satış Fiyatı"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(98, 90)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 20)
        Me.TextBox4.TabIndex = 7
        Me.TextBox4.Text = "0"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(192, 150)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 28)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "&Kaydet"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(298, 150)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 28)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "&Vazgeç"
        '
        'STOK_A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 200)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "STOK_A"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Kartı"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Saves the card under the next free id; a code already on a card is refused.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only the code is trimmed. Val reads the text that V_SIL returns with "." as the decimal
        ' point and stops at the first character that cannot continue a number, so an unreadable
        ' price saves as 0.
        Dim PRM As New Dictionary(Of String, Object) From {{"@kod", Trim(TextBox1.Text)}, {"@adi", TextBox2.Text}, {"@birim", TextBox3.Text},
                                                            {"@fiyat", Val(eyaz.eyazdll4.V_SIL(TextBox4.Text))}, {"@user", CLng(Val(eyaz.eyazdll4.KUL.KOD))}, {"@simdi", Now}}
        ' On refusal the card is not written and the cursor returns to the code.
        If Trim(TextBox1.Text) = "" Or eyaz.eyazdll4.ST_KART.BUL(Trim(TextBox1.Text)) Then
            eyaz.eyazdll4.SORU("Uyarı", "Stok kodu boş veya başka bir kartta kullanılmış.", "T")
            TextBox1.Focus()
            Exit Sub
        End If
        ' The id is worked out inside the statement: with ids 1 to 41 the card gets 42, and in an
        ' empty table COALESCE gives 1. Stock in, out and remaining start at 0, and the creator
        ' and modifier stamps get the same user and moment.
        If eyaz.eyazdll4.SQL_KOS("INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "stok (a_id, a_kod, a_adi, a_birim, a_sfiyat, a_giren, a_cikan, a_kalan, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime)" &
                                 " SELECT COALESCE(MAX(a_id), 0) + 1, @kod, @adi, @birim, @fiyat, 0, 0, 0, @user, @simdi, @simdi, @user, @simdi, @simdi FROM " & eyaz.eyazdll4.KUL.tfrm & "stok", PRM) Then
            ' If SQL_KOS fails, the form stays open with the entries kept.
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Vazgeç closes without writing anything.
        Me.Close()
    End Sub
End Class
