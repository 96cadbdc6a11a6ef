''' <summary>
''' Room tile of the room-bill screen (Satis_Oda): number, name, type and the guest of a room.
''' A click anywhere on the tile raises X_Komut with the tile as sender (its Tag holds the room id).
''' </summary>
Public Class Kontrol_Odalar
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised only by the click handler below, always with the tile itself as sender, never the
    ''' label that was clicked.
    ''' </summary>
    Public Event X_Komut(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Set by Satis_Oda to True when the room's reservations already have bill lines.
    ''' </summary>
    Public BosMu As Boolean = False

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The four labels are created here, and the properties below read and write their Text, so no
    ''' property can be used before this runs.
    ''' </summary>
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
            ' Being in Finally, the base Dispose still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.L_Numarasi = New System.Windows.Forms.Label()
        Me.L_Adi = New System.Windows.Forms.Label()
        Me.L_Turu = New System.Windows.Forms.Label()
        Me.L_IlgiliKisi = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'L_Numarasi
        '
        Me.L_Numarasi.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.L_Numarasi.Location = New System.Drawing.Point(3, 3)
        Me.L_Numarasi.Name = "L_Numarasi"
        Me.L_Numarasi.Size = New System.Drawing.Size(144, 20)
        Me.L_Numarasi.TabIndex = 0
        Me.L_Numarasi.Text = ""
        '
        'L_Adi
        '
        Me.L_Adi.Location = New System.Drawing.Point(3, 25)
        Me.L_Adi.Name = "L_Adi"
        Me.L_Adi.Size = New System.Drawing.Size(144, 20)
        Me.L_Adi.TabIndex = 1
        Me.L_Adi.Text = ""
        '
        'L_Turu
        '
        Me.L_Turu.Location = New System.Drawing.Point(3, 47)
        Me.L_Turu.Name = "L_Turu"
        Me.L_Turu.Size = New System.Drawing.Size(144, 20)
        Me.L_Turu.TabIndex = 2
        Me.L_Turu.Text = ""
        '
        'L_IlgiliKisi
        '
        Me.L_IlgiliKisi.Location = New System.Drawing.Point(3, 69)
        Me.L_IlgiliKisi.Name = "L_IlgiliKisi"
        Me.L_IlgiliKisi.Size = New System.Drawing.Size(144, 28)
        Me.L_IlgiliKisi.TabIndex = 3
        Me.L_IlgiliKisi.Text = ""
        '
        'Kontrol_Odalar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.L_IlgiliKisi)
        Me.Controls.Add(Me.L_Turu)
        Me.Controls.Add(Me.L_Adi)
        Me.Controls.Add(Me.L_Numarasi)
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BackColor = System.Drawing.Color.White
        Me.Name = "Kontrol_Odalar"
        Me.Size = New System.Drawing.Size(150, 100)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents L_Numarasi As System.Windows.Forms.Label
    Friend WithEvents L_Adi As System.Windows.Forms.Label
    Friend WithEvents L_Turu As System.Windows.Forms.Label
    Friend WithEvents L_IlgiliKisi As System.Windows.Forms.Label

    ''' <summary>
    ''' Holds no value of its own; reading returns whatever the label currently shows.
    ''' </summary>
    Public Property Adi As String
        Get
            Return L_Adi.Text
        End Get
        Set(value As String)
            L_Adi.Text = value
        End Set
    End Property

    Public Property Numarasi As String
        Get
            Return L_Numarasi.Text
        End Get
        Set(value As String)
            L_Numarasi.Text = value
        End Set
    End Property

    Public Property Turu As String
        Get
            Return L_Turu.Text
        End Get
        Set(value As String)
            L_Turu.Text = value
        End Set
    End Property

    Public Property IlgiliKisi As String
        Get
            Return L_IlgiliKisi.Text
        End Get
        Set(value As String)
            L_IlgiliKisi.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The labels take their own clicks and cover most of the tile, so all five sources share one
    ''' handler; passing Me rather than sender gives every click the same sender.
    ''' </summary>
    Private Sub Kontrol_Odalar_Click(sender As Object, e As EventArgs) Handles Me.Click, L_Numarasi.Click, L_Adi.Click, L_Turu.Click, L_IlgiliKisi.Click
        RaiseEvent X_Komut(Me, e)
    End Sub
End Class
