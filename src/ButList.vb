Imports eyaz.eyazdll4

''' <summary>
''' List of option buttons filled from DTX (columns a_id, a_adi), with a free-text box (TextBox1)
''' and an on-screen keyboard (Btn_Klavye21, hidden until needed). A picked option is added to
''' TextBox1 and reported by X_Lannolix_Sec; the red button reports X_Lannolix_Kirmizi_Cik (cancel),
''' the green one X_Lannolix_Yesil_Sec (accept).
''' </summary>
Public Class ButList
    Inherits System.Windows.Forms.UserControl

    Public Event X_Lannolix_Kirmizi_Cik(ByVal Tur As String)
    Public Event X_Lannolix_Olay(ByRef Veri As DataTable)
    Public Event X_Lannolix_Sec(ByVal Tur As String, ByVal Id As Long, ByVal Ad As String)
    Public Event X_Lannolix_Yesil_Sec(ByVal Tur As String)
    Public DTX As New DataTable

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl parçacığı bileşen listesini temizler.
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
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.B_Kirmizi = New System.Windows.Forms.Button()
        Me.B_Yesil = New System.Windows.Forms.Button()
        Me.Btn_Klavye21 = New ADISYON.Btn_Klavye()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(536, 150)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.Multiline = True
        Me.TextBox1.Location = New System.Drawing.Point(3, 159)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(536, 40)
        Me.TextBox1.TabIndex = 1
        '
        'B_Kirmizi
        '
        Me.B_Kirmizi.BackColor = System.Drawing.Color.Red
        Me.B_Kirmizi.ForeColor = System.Drawing.Color.White
        Me.B_Kirmizi.Location = New System.Drawing.Point(3, 205)
        Me.B_Kirmizi.Name = "B_Kirmizi"
        Me.B_Kirmizi.Size = New System.Drawing.Size(120, 40)
        Me.B_Kirmizi.TabIndex = 2
        Me.B_Kirmizi.Text = "Vazgeç"
        '
        'B_Yesil
        '
        Me.B_Yesil.BackColor = System.Drawing.Color.Green
        Me.B_Yesil.ForeColor = System.Drawing.Color.White
        Me.B_Yesil.Location = New System.Drawing.Point(419, 205)
        Me.B_Yesil.Name = "B_Yesil"
        Me.B_Yesil.Size = New System.Drawing.Size(120, 40)
        Me.B_Yesil.TabIndex = 3
        Me.B_Yesil.Text = "Tamam"
        '
        'Btn_Klavye21
        '
        Me.Btn_Klavye21.Visible = False
        Me.Btn_Klavye21.Location = New System.Drawing.Point(3, 251)
        Me.Btn_Klavye21.Name = "Btn_Klavye21"
        Me.Btn_Klavye21.Size = New System.Drawing.Size(536, 245)
        Me.Btn_Klavye21.TabIndex = 4
        '
        'ButList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Btn_Klavye21)
        Me.Controls.Add(Me.B_Yesil)
        Me.Controls.Add(Me.B_Kirmizi)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Name = "ButList"
        Me.Size = New System.Drawing.Size(542, 501)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents B_Kirmizi As System.Windows.Forms.Button
    Friend WithEvents B_Yesil As System.Windows.Forms.Button
    Friend WithEvents Btn_Klavye21 As ADISYON.Btn_Klavye

    ''' <summary>
    ''' Makes one button per row of DTX, from the first row on. DTX is passed ByRef to
    ''' X_Lannolix_Olay afterwards, so a handler can replace the table.
    ''' </summary>
    Public Sub Yukle_0Sifir()
        Dim I As Integer = 0
        FlowLayoutPanel1.Controls.Clear()
        For I = 0 To DTX.Rows.Count - 1
            Dim Btn As New System.Windows.Forms.Button
            Btn.Text = NULA(DTX, I, "a_adi")
            Btn.Tag = NULN(DTX, I, "a_id")
            Btn.Size = New System.Drawing.Size(125, 45)
            AddHandler Btn.Click, AddressOf X_Sec
            FlowLayoutPanel1.Controls.Add(Btn)
        Next
        RaiseEvent X_Lannolix_Olay(DTX)
    End Sub

    Private Sub X_Sec(ByVal sender As Object, ByVal e As EventArgs)
        Dim Btn As System.Windows.Forms.Control = CType(sender, System.Windows.Forms.Control)
        ' Options are added to what is already written, separated by a comma.
        If Trim(TextBox1.Text) = "" Then
            TextBox1.Text = Btn.Text
        Else
            TextBox1.Text = TextBox1.Text & ", " & Btn.Text
        End If
        RaiseEvent X_Lannolix_Sec("", Val(Btn.Tag), Btn.Text)
    End Sub

    Private Sub B_Kirmizi_Click(sender As Object, e As EventArgs) Handles B_Kirmizi.Click
        RaiseEvent X_Lannolix_Kirmizi_Cik("")
    End Sub

    Private Sub B_Yesil_Click(sender As Object, e As EventArgs) Handles B_Yesil.Click
        RaiseEvent X_Lannolix_Yesil_Sec("")
    End Sub
End Class
