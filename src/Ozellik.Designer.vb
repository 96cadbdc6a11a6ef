<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ozellik
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButList1 = New ADISYON.ButList()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(542, 55)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        '
        'ButList1
        '
        Me.ButList1.BackColor = System.Drawing.Color.White
        Me.ButList1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ButList1.Location = New System.Drawing.Point(12, 72)
        Me.ButList1.Name = "ButList1"
        Me.ButList1.Size = New System.Drawing.Size(542, 501)
        Me.ButList1.TabIndex = 0
        '
        'Ozellik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(560, 596)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButList1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Ozellik"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ürün Özellikleri Seçimi"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButList1 As ButList
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
