<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Islem
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.BTN_CIKIS = New System.Windows.Forms.Button()
        Me.BTN_OZ_DEG = New System.Windows.Forms.Button()
        Me.BTN_MIK_DEG = New System.Windows.Forms.Button()
        Me.BTN_SIL = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BTN_CIKIS
        '
        Me.BTN_CIKIS.BackgroundImage = My.Resources.Resources.URUN_CIKIS
        Me.BTN_CIKIS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_CIKIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BTN_CIKIS.Location = New System.Drawing.Point(246, 262)
        Me.BTN_CIKIS.Name = "BTN_CIKIS"
        Me.BTN_CIKIS.Size = New System.Drawing.Size(225, 121)
        Me.BTN_CIKIS.TabIndex = 3
        Me.BTN_CIKIS.UseVisualStyleBackColor = True
        '
        'BTN_OZ_DEG
        '
        Me.BTN_OZ_DEG.BackgroundImage = My.Resources.Resources.OZELLIK_DEGIS
        Me.BTN_OZ_DEG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_OZ_DEG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BTN_OZ_DEG.Location = New System.Drawing.Point(12, 262)
        Me.BTN_OZ_DEG.Name = "BTN_OZ_DEG"
        Me.BTN_OZ_DEG.Size = New System.Drawing.Size(225, 121)
        Me.BTN_OZ_DEG.TabIndex = 2
        Me.BTN_OZ_DEG.UseVisualStyleBackColor = True
        '
        'BTN_MIK_DEG
        '
        Me.BTN_MIK_DEG.BackgroundImage = My.Resources.Resources.MIKTAR_DEGISTIR
        Me.BTN_MIK_DEG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_MIK_DEG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BTN_MIK_DEG.Location = New System.Drawing.Point(246, 135)
        Me.BTN_MIK_DEG.Name = "BTN_MIK_DEG"
        Me.BTN_MIK_DEG.Size = New System.Drawing.Size(225, 121)
        Me.BTN_MIK_DEG.TabIndex = 1
        Me.BTN_MIK_DEG.UseVisualStyleBackColor = True
        '
        'BTN_SIL
        '
        Me.BTN_SIL.BackgroundImage = My.Resources.Resources.URUN_SIL
        Me.BTN_SIL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_SIL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BTN_SIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTN_SIL.Location = New System.Drawing.Point(12, 135)
        Me.BTN_SIL.Name = "BTN_SIL"
        Me.BTN_SIL.Size = New System.Drawing.Size(225, 121)
        Me.BTN_SIL.TabIndex = 0
        Me.BTN_SIL.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(19, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 36)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Ürün  Adı :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(19, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 36)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Miktar / Fiyat  :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(19, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 36)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Özellik :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Red
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(14, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(455, 123)
        Me.Label4.TabIndex = 17
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(146, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(318, 36)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "..."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(146, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(318, 36)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "..."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(146, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(318, 36)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "..."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Islem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(485, 388)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BTN_CIKIS)
        Me.Controls.Add(Me.BTN_OZ_DEG)
        Me.Controls.Add(Me.BTN_MIK_DEG)
        Me.Controls.Add(Me.BTN_SIL)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Islem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Adisyon Satır Bazında işlemler"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BTN_SIL As System.Windows.Forms.Button
    Friend WithEvents BTN_MIK_DEG As System.Windows.Forms.Button
    Friend WithEvents BTN_OZ_DEG As System.Windows.Forms.Button
    Friend WithEvents BTN_CIKIS As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
