''' <summary>
''' Quantity dialog of the sale screens. GForm "SIL" asks how much of a line to delete; "MIKTAR"
''' changes quantity and price, or marks the line as a free item (İkram) or a no-charge item
''' (Bedelsiz). The button pressed is left in SON ("ONAY", "ÇIKIŞ", "IKRAM", "BEDELSIZ"); the caller
''' reads T_Miktar / T_Fiyat and writes the line itself.
''' </summary>
Public Class Miktar
    Inherits System.Windows.Forms.Form

    Public GForm As String = ""
    Public SON As String = ""
    Public ADS_ID As Long = 0
    Public ADS_STOK_ID As Long = 0
    Public ADS_MASA_ID As Long = 0
    Public ADS_MASA_SIRA As Long = 0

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
        Me.T_Miktar = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.T_Fiyat = New System.Windows.Forms.TextBox()
        Me.B_Onay = New System.Windows.Forms.Button()
        Me.B_Cikis = New System.Windows.Forms.Button()
        Me.B_Ikram = New System.Windows.Forms.Button()
        Me.B_Bedelsiz = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Miktar"
        '
        'T_Miktar
        '
        Me.T_Miktar.Location = New System.Drawing.Point(98, 12)
        Me.T_Miktar.Name = "T_Miktar"
        Me.T_Miktar.Size = New System.Drawing.Size(120, 20)
        Me.T_Miktar.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fiyat"
        '
        'T_Fiyat
        '
        Me.T_Fiyat.Location = New System.Drawing.Point(98, 38)
        Me.T_Fiyat.Name = "T_Fiyat"
        Me.T_Fiyat.Size = New System.Drawing.Size(120, 20)
        Me.T_Fiyat.TabIndex = 3
        Me.T_Fiyat.Text = "0"
        '
        'B_Onay
        '
        Me.B_Onay.Location = New System.Drawing.Point(12, 72)
        Me.B_Onay.Name = "B_Onay"
        Me.B_Onay.Size = New System.Drawing.Size(100, 35)
        Me.B_Onay.TabIndex = 4
        Me.B_Onay.Text = "Onay"
        '
        'B_Cikis
        '
        Me.B_Cikis.Location = New System.Drawing.Point(118, 72)
        Me.B_Cikis.Name = "B_Cikis"
        Me.B_Cikis.Size = New System.Drawing.Size(100, 35)
        Me.B_Cikis.TabIndex = 5
        Me.B_Cikis.Text = "Çıkış"
        '
        'B_Ikram
        '
        Me.B_Ikram.Location = New System.Drawing.Point(12, 113)
        Me.B_Ikram.Name = "B_Ikram"
        Me.B_Ikram.Size = New System.Drawing.Size(100, 35)
        Me.B_Ikram.TabIndex = 6
        Me.B_Ikram.Text = "İkram"
        '
        'B_Bedelsiz
        '
        Me.B_Bedelsiz.Location = New System.Drawing.Point(118, 113)
        Me.B_Bedelsiz.Name = "B_Bedelsiz"
        Me.B_Bedelsiz.Size = New System.Drawing.Size(100, 35)
        Me.B_Bedelsiz.TabIndex = 7
        Me.B_Bedelsiz.Text = "Bedelsiz"
        '
        'Miktar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(232, 160)
        Me.Controls.Add(Me.B_Bedelsiz)
        Me.Controls.Add(Me.B_Ikram)
        Me.Controls.Add(Me.B_Cikis)
        Me.Controls.Add(Me.B_Onay)
        Me.Controls.Add(Me.T_Fiyat)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.T_Miktar)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Miktar"
        Me.Text = "Miktar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents T_Miktar As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T_Fiyat As System.Windows.Forms.TextBox
    Friend WithEvents B_Onay As System.Windows.Forms.Button
    Friend WithEvents B_Cikis As System.Windows.Forms.Button
    Friend WithEvents B_Ikram As System.Windows.Forms.Button
    Friend WithEvents B_Bedelsiz As System.Windows.Forms.Button

    Private Sub Miktar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Price, free and no-charge apply only when a line is changed, not when it is deleted.
        Dim DEGIS As Boolean = (GForm = "MIKTAR")
        Label2.Visible = DEGIS
        T_Fiyat.Visible = DEGIS
        B_Ikram.Visible = DEGIS
        B_Bedelsiz.Visible = DEGIS
        T_Miktar.Focus()
        T_Miktar.SelectAll()
        ILK = {T_Miktar.Text, T_Fiyat.Text}
    End Sub

    ' The boxes' texts at opening: the callers convert both boxes after the dialog, however it was
    ' left, so a box that holds no number then gets its opening text back.
    Private ILK() As String

    Private Sub Miktar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not Double.TryParse(T_Miktar.Text, Nothing) Then T_Miktar.Text = ILK(0)
        If Not Double.TryParse(T_Fiyat.Text, Nothing) Then T_Fiyat.Text = ILK(1)
    End Sub

    Private Sub B_Onay_Click(sender As Object, e As EventArgs) Handles B_Onay.Click
        Dim MIK As Double
        If Not Double.TryParse(T_Miktar.Text, MIK) OrElse MIK <= 0 Then
            eyaz.eyazdll4.MKUTU("Miktar sıfırdan büyük bir sayı olmalı.", "T", "Uyarı")
            T_Miktar.Focus()
            Exit Sub
        End If
        SON = "ONAY"
        Me.Close()
    End Sub

    Private Sub B_Cikis_Click(sender As Object, e As EventArgs) Handles B_Cikis.Click
        SON = "ÇIKIŞ"
        Me.Close()
    End Sub

    Private Sub B_Ikram_Click(sender As Object, e As EventArgs) Handles B_Ikram.Click
        SON = "IKRAM"
        Me.Close()
    End Sub

    Private Sub B_Bedelsiz_Click(sender As Object, e As EventArgs) Handles B_Bedelsiz.Click
        SON = "BEDELSIZ"
        Me.Close()
    End Sub
End Class
