Imports eyaz.eyazdll4

''' <summary>
''' Yazılım Hakkında (menu A05_01). Genel.Versiyon_Kontrol also shows it, with Button2 turned off,
''' when the database is newer than the program. Button2 closes the dialog. It shows the program's
''' name, version and schema version, and the licence read at start (Genel.FirmaLisansBil), whose
''' fields are blank when there is no licence.
''' </summary>
Public Class A_HAK
    Inherits System.Windows.Forms.Form

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub A_HAK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim L As LisansBilgisi = Genel.FirmaLisansBil
        Dim P As Reflection.AssemblyName = GetType(A_HAK).Assembly.GetName()
        Label1.Text = P.Name & "  " & P.Version.ToString & "  (DB " & Genel.DB_VER & ")" & If(Genel.demo_mod, "  Demo", "") & vbCrLf & vbCrLf
        Label1.Text &= "Firma : " & L.FirmaAdi & vbCrLf
        Label1.Text &= "Lisans Kodu : " & L.LisansKodu & vbCrLf
        Label1.Text &= "Lisans No : " & L.LisansID & "   Tarih : " & L.LisansTarihi & vbCrLf
        Label1.Text &= "Paket : " & L.LisansPaketBilgisi & vbCrLf
        Label1.Text &= "Terminal : " & L.TerminalAdi & "   Sayı : " & If(L.TerminalSayisi > 0, CStr(L.TerminalSayisi), "") & vbCrLf
        Label1.Text &= "Bayi : " & L.BayiAdi & vbCrLf & L.BayiAdresi
        Lisan_Yukle(B_PRJ, Me)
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
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 150)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ADISYON"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button2.Location = New System.Drawing.Point(282, 170)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 30)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Tamam"
        '
        'A_HAK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 212)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "A_HAK"
        Me.Text = "Yazılım Hakkında"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
