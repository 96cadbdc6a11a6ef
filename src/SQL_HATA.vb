Imports eyaz.eyazdll4

''' <summary>
''' SQL Hatalarını Göster (menu A04_15): lists the SQL errors that the Genel.SQL_Hatalarini_Yakala
''' thread has collected in Genel.SQL_RC, as they stood when the window opened.
''' </summary>
Public Class SQL_HATA
    Inherits System.Windows.Forms.Form

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fills a read-only grid with the SQL errors in Genel.SQL_RC, one row per entry with its id,
    ''' code, message and statement, and localises the form on load. There is no refresh, so the
    ''' list is built once per opening.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SQL_HATA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim T As New DataTable
        T.Columns.Add("Hata_Id")
        T.Columns.Add("Hata_Kodu")
        T.Columns.Add("Hata_Metni")
        T.Columns.Add("Hata_SQL_Cumlesi")
        ' The loop walks the array ToArray returns instead of SQL_RC itself, and null entries are
        ' skipped. The untyped columns hold text.
        For Each H As SQL_Hatalari In Genel.SQL_RC.ToArray()
            If H IsNot Nothing Then T.Rows.Add(H.Hata_Id, H.Hata_Kodu, H.Hata_Metni, H.Hata_SQL_Cumlesi)
        Next
        DGV1.DataSource = T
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
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.TabIndex = 0
        '
        'SQL_HATA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.DGV1)
        Me.Name = "SQL_HATA"
        Me.Text = "SQL Hataları"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
End Class
