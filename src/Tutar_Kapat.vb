' Declares the designer half of a Windows Forms form: public fields that outside code can set or
' read, a constructor that calls InitializeComponent, a Dispose override, and WithEvents fields
' for the form's labels, buttons, radio buttons, text box, check box, panels, grid and eyaz.Tsayi
' boxes. Every control field holds Nothing until something assigns it, so the constructor's call
' has to finish before any of them are touched. Disposal frees the components container first,
' then always hands off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Tutar_Kapat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SON starts as an empty string and nothing in this class reads or writes it, so callers set
    ''' and read it around showing the form.
    ''' </summary>
    Public SON As String = ""
    ''' <summary>
    ''' PUAN starts False; like the Double fields below it is public and settable before the form is
    ''' shown.
    ''' </summary>
    Public PUAN As Boolean = False
    ''' <summary>
    ''' PPUAN, PYTL and KPUAN all start at zero and are Double, so fractional values are kept
    ''' without rounding.
    ''' </summary>
    Public PPUAN As Double = 0
    Public PYTL As Double = 0
    Public KPUAN As Double = 0
    ''' <summary>
    ''' PUANYER is a 64-bit integer that starts at zero.
    ''' </summary>
    Public PUANYER As Int64 = 0

    ''' <summary>
    ''' The call has to come first: any code that uses the control fields before it completes would
    ''' hit Nothing references.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form, bileşen listesini temizleyen bir metodu geçersiz kılar.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures MyBase.Dispose still runs when disposing the container throws.
        Try
            ' AndAlso short-circuits, so a Nothing container is never touched; when disposing is
            ' False, only the base call runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach with Handles clauses; reassigning a
    ''' field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents SMASA As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LTOPLAM As System.Windows.Forms.Label
    ''' <summary>
    ''' Button1 and Button2, like the other buttons here, are DevExpress SimpleButton controls
    ''' rather than standard Windows Forms buttons.
    ''' </summary>
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents KASA1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BANKA1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BANKA2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BANKA3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TL_K1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LCari_Hesap As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel_ISK As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' XGrid1 uses the eyaz.XGrid type.
    ''' </summary>
    Friend WithEvents XGrid1 As eyaz.XGrid
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LBL_FATID As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Txt_FaturaNo As System.Windows.Forms.TextBox
    Friend WithEvents CHB_Yazarkasa As System.Windows.Forms.CheckBox
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents L_ANOSU As System.Windows.Forms.Label
    Friend WithEvents P_Fat_Fis As System.Windows.Forms.Panel
    Friend WithEvents R_Fis As System.Windows.Forms.RadioButton
    Friend WithEvents R_Fat As System.Windows.Forms.RadioButton
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' TISK1 through TACIK1 are eyaz.Tsayi fields, a type distinct from the standard Txt_FaturaNo
    ''' text box.
    ''' </summary>
    Friend WithEvents TISK1 As eyaz.Tsayi
    Friend WithEvents TKASA1 As eyaz.Tsayi
    Friend WithEvents TBANKA1 As eyaz.Tsayi
    Friend WithEvents TBANKA2 As eyaz.Tsayi
    Friend WithEvents TBANKA3 As eyaz.Tsayi
    Friend WithEvents TPuan As eyaz.Tsayi
    Friend WithEvents TACIK1 As eyaz.Tsayi
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' ButKlv has no namespace qualifier, so it resolves through the project's own namespace or its
    ''' imports.
    ''' </summary>
    Friend WithEvents ButKlv1 As ButKlv
    Friend WithEvents L_ANOTU As System.Windows.Forms.Label
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton

End Class
