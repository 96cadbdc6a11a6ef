' Declares one part of a Windows Forms form class: a Dispose override, the form's controls held as
' WithEvents fields, a group of public Boolean, Long and Double fields with starting values, and a
' constructor. The controls combine standard WinForms types (grids, combo boxes, text boxes,
' labels, radio buttons) with DevExpress SimpleButton buttons and controls from the eyaz library.
' Because the controls are declared WithEvents, event handlers in other parts of this partial
' class can attach to them with Handles clauses. The public fields are plain mutable state that
' any code holding the form instance can read or assign.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports eyaz.DevExpress
Imports eyaz.eyazcrypto
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports System.Math
Imports DevExpress.XtraEditors.Controls
Imports eyaz


Imports System.ComponentModel
Imports System.Collections.Generic


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class tahsilat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only when disposing is True, meaning the call came through Dispose rather than the
        ' finalizer, is the components container released, and the null check covers a form that
        ' never created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, in both the disposing and finalizer paths, so the form's own
        ' resources are released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is reassigned whenever its control is created, and any Handles clause
    ''' bound to that field follows the new instance.
    ''' </summary>
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DGV1 As DataGridView
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ComboBox9 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Button4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label5 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Button6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Button3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents Button13 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents Splitter2 As Splitter
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents Button11 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label70 As Label
    Friend WithEvents ComboBox16_1 As ComboBox
    Friend WithEvents ComboBox16 As ComboBox
    Friend WithEvents Label69 As Label
    Friend WithEvents ComboBox15_1 As ComboBox
    Friend WithEvents ComboBox15 As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label57 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Button12 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label64 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Button9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button10 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label2 As Label
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As Label
    Friend WithEvents DGV2 As DataGridView
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents TNsayi2 As eyaz.TNsayi
    Friend WithEvents TNsayi1 As eyaz.TNsayi
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Btn_Klavye is used here without a namespace qualifier, so it must resolve through the
    ''' Imports at the top of the file.
    ''' </summary>
    Friend WithEvents Btn_Klavye1 As Btn_Klavye
    Friend WithEvents L_ANOSU As Label

    ''' <summary>
    ''' These public fields start as False or 0, except ADBOL, which starts at 1. Nothing in this
    ''' part of the class reads or changes them, so their values depend entirely on other code.
    ''' </summary>
    Public SONUC As Boolean = False
    Public ADID As Long = 0
    Public ADSIRA As Long = 0
    Public MAID As Long = 0
    Public ADBOL As Long = 1
    Public CID As Long = 0
    Public SID As Long = 0
    Public FIS_NO As Long = 0
    Public PUAN As Boolean = False
    Public PPUAN As Double = 0
    Public PYTL As Double = 0
    Public KPUAN As Double = 0

    ''' <summary>
    ''' The constructor's only work is calling InitializeComponent, so any setup of the controls
    ''' declared above happens there and not here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
