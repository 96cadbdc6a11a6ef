''' <summary>
''' Picker for a stock item (stok) or, with IsMenuAra, a set menu (men_menumas). The choice comes
''' back in ID, ADI and KOD (the chosen row; DEPISTEK takes all selected rows of DGV1); Tag stays
''' "CIK" when nothing was chosen. TextBox1 narrows the list by code or name.
''' </summary>
Public Class STOK_Y
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load reads this flag to pick the table, so the caller must set it before showing the form.
    ''' </summary>
    Public IsMenuAra As Boolean = False
    ''' <summary>
    ''' ID, ADI and KOD keep these defaults unless Button1_Click runs with a current row.
    ''' </summary>
    Public ID As Long = 0
    Public ADI As String = ""
    Public KOD As String = ""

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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(300, 20)
        Me.TextBox1.TabIndex = 0
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.Location = New System.Drawing.Point(12, 38)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV1.Size = New System.Drawing.Size(576, 314)
        Me.DGV1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(382, 360)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 28)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "&Seç"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(488, 360)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 28)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "&Vazgeç"
        '
        'STOK_Y
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "STOK_Y"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Seç"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton

    Private Sub STOK_Y_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Nothing is chosen until a row is picked, so closing the dialog counts as a cancel.
        Me.Tag = "CIK"
        ' Both tables are read with the same three columns, so the grid set-up below works for
        ' either one.
        Dim TABLO As String = If(IsMenuAra, eyaz.eyazdll4.KUL.tfrm & "men_menumas", eyaz.eyazdll4.KUL.tfrm & "stok")
        DGV1.DataSource = eyaz.eyazdll4.SQL_TABLO("SELECT a_id, a_kod, a_adi FROM " & TABLO & " ORDER BY a_kod", New Dictionary(Of String, Object))
        ' The a_id column is hidden from the user but stays in the grid, because Button1_Click
        ' reads ID from it.
        DGV1.Columns("a_id").Visible = False
        DGV1.Columns("a_kod").HeaderText = "Kodu"
        DGV1.Columns("a_adi").HeaderText = "Adı"
        DGV1.Columns("a_adi").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' Doubling apostrophes keeps a typed quote inside the filter literal: ab'c becomes ab''c.
        Dim ARA As String = TextBox1.Text.Replace("'", "''")
        ' The filter matches the text anywhere in the code or the name. Empty text gives '%%',
        ' which shows every row.
        CType(DGV1.DataSource, DataTable).DefaultView.RowFilter = "a_kod LIKE '%" & ARA & "%' OR a_adi LIKE '%" & ARA & "%'"
    End Sub

    ''' <summary>
    ''' The current row is the choice; a double click on the list does the same.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, DGV1.DoubleClick
        ' With no current row, for example after a filter that matches nothing, the dialog stays
        ' open and nothing is set.
        If DGV1.CurrentRow Is Nothing Then Exit Sub
        ID = eyaz.eyazdll4.NULN(DGV1, DGV1.CurrentRow.Index, "a_id")
        KOD = eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentRow.Index, "a_kod")
        ADI = eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentRow.Index, "a_adi")
        ' Clearing Tag is what tells the caller that a choice was made.
        Me.Tag = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancelling leaves Tag as "CIK" and leaves ID, KOD and ADI untouched.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
