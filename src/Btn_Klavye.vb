''' <summary>
''' On-screen keyboard (ANA, musteri, tahsilat, ButList): a key types its character into the box
''' that has the focus in the keyboard's window (in ANA: in the active MDI child), at the cursor;
''' "Sil" deletes the character before the cursor. The keys never take the focus themselves, so
''' the box keeps it (tahsilat hides the keyboard when its box loses the focus).
''' </summary>
Public Class Btn_Klavye
    Inherits System.Windows.Forms.UserControl

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    Private Shared ReadOnly SATIRLAR() As String = {"1234567890*-", "QWERTYUIOPĞÜ", "ASDFGHJKLŞİ,", "ZXCVBNMÖÇ.@/"}

    ''' <summary>A key button that cannot be focused.</summary>
    Private Class Tus
        Inherits Button
        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
        End Sub
    End Class

    Public Sub New()
        InitializeComponent()
        For Each SATIR As String In SATIRLAR
            For Each K As Char In SATIR
                Tus_Ekle(K, K)
            Next
        Next
        Tus_Ekle("Boşluk", " ")
        Tus_Ekle("Sil", vbBack)
        Diz()
    End Sub

    Private Sub Tus_Ekle(ByVal Yazi As String, ByVal Deger As String)
        Dim B As New Tus
        B.Name = "Tus_" & Controls.Count
        B.Text = Yazi
        B.Tag = Deger
        B.Font = New Font("Century Gothic", 12, FontStyle.Bold)
        AddHandler B.Click, AddressOf Tus_Click
        Controls.Add(B)
    End Sub

    ''' <summary>Twelve keys a row, four rows of characters, then space (8 keys wide) and Sil.</summary>
    Private Sub Diz()
        Dim G As Integer = Width \ 12
        Dim Y As Integer = Height \ 5
        For I As Integer = 0 To Controls.Count - 1
            If I < 48 Then
                Controls(I).SetBounds((I Mod 12) * G, (I \ 12) * Y, G - 2, Y - 2)
            Else
                Controls(I).SetBounds(If(I = 48, 2 * G, 10 * G), 4 * Y, If(I = 48, 8 * G, 2 * G) - 2, Y - 2)
            End If
        Next
    End Sub

    Private Sub Btn_Klavye_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Diz()
    End Sub

    ''' <summary>
    ''' Types Tus (a character, or vbBack to delete the one before the cursor) into the focused box
    ''' of Klavye's window, found down through nested containers; also used by the keypad ButKlv.
    ''' </summary>
    Friend Shared Sub Yaz(Klavye As Control, Tus As String)
        Dim F As Form = Klavye.FindForm()
        If F Is Nothing Then Exit Sub
        If F.ActiveMdiChild IsNot Nothing Then F = F.ActiveMdiChild
        Dim C As Control = F
        Do While TypeOf C Is ContainerControl AndAlso CType(C, ContainerControl).ActiveControl IsNot Nothing
            C = CType(C, ContainerControl).ActiveControl
        Loop
        Dim T As TextBoxBase = TryCast(C, TextBoxBase)
        If T Is Nothing OrElse T.ReadOnly Then Exit Sub
        If Tus = vbBack Then
            If T.SelectionLength = 0 And T.SelectionStart > 0 Then T.Select(T.SelectionStart - 1, 1)
            T.SelectedText = ""
        Else
            T.SelectedText = Tus
        End If
    End Sub

    Private Sub Tus_Click(sender As Object, e As EventArgs)
        Yaz(Me, sender.Tag)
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
        Me.SuspendLayout()
        '
        'Btn_Klavye
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "Btn_Klavye"
        Me.Size = New System.Drawing.Size(966, 279)
        Me.ResumeLayout(False)

    End Sub
End Class
