' Defines a Windows Forms form carrying public state fields, a constructor that builds its
' designer controls, and a Dispose override that releases them.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports System
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Security
Imports EyazWorks
Partial Public Class satis
    Inherits System.Windows.Forms.Form

    Public SW As Boolean = False
    Public SW_KS As Integer = 0
    Public ServisID As Long = 0 '0 yemeksepeti  1 getir
    Public ServisYuzde As Long = 0
    Public Stk_Kon_Durum As Long = 0 '0-stok KSBsiz satış 1- Konsinye siz stok satişi 2- Kosinye satışi
    Dim TX As New TextBox
    Public ToplamTutar As Double = 0
    Dim OTELONLINE As Long = 0
    Dim GenelIskOran As Double = 0
    Dim GenelIskTutar As Double = 0
    Dim SilinecekDosyaYolu As String = ""
    Public m As Long = 0
    ''' <summary>
    ''' Upper bound 512 gives each of SAHA and SAHAXY 513 slots, indexes 0 through 512.
    ''' </summary>
    Public SAHA(512) As xpmasa
    Public SAHAXY(512) As Veriler
    Public TUS As New System.Windows.Forms.KeyEventArgs(Keys.A)
    Public KY As Integer = 5
    Public KX As Integer = 5
    Public TASI = New Object

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if freeing the components throws.
        Try
            ' Components are released only on explicit disposal, not during finalization, and only
            ' when a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
