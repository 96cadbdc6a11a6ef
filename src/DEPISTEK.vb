' Declares one part of the partial Windows Forms class DEPISTEK: its combo boxes, labels,
' eyaz.TbTarih date editors, DevExpress buttons, grids, tab pages and menu items, plus a few
' pieces of shared state. Every control field is declared WithEvents, so handlers elsewhere in the
' class can attach through Handles clauses, and assigning a new object to a field moves those
' handlers to it. The shared state is a public grid cell reference, a private component container
' and a public DataTable that the rest of the class can read or fill.
Imports DevExpress.XtraEditors

Partial Public Class DEPISTEK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This field is Public and has no initializer, so it holds Nothing until some code assigns a
    ''' cell, and readers should test for Nothing first. Because any outside code can set it, the
    ''' cell may belong to any grid, not only DGV1 or DGV2.
    ''' </summary>
    Public H_Hucre As DataGridViewCell

    Friend WithEvents S_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DC_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents TbTarih2 As eyaz.TbTarih
    Friend WithEvents TbTarih1 As eyaz.TbTarih
    Friend WithEvents TbTarih4 As eyaz.TbTarih
    Friend WithEvents TbTarih3 As eyaz.TbTarih
    Friend WithEvents CC_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GG_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents SS_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents MinimumStokSeviyesineGöreÖneriOluşturToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SatışToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÇıkışMiktarlarınaGöreÖneriOluşturToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button12 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TbTarih6 As eyaz.TbTarih
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TbTarih5 As eyaz.TbTarih
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button14 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DGV2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' DGV1 and XGrid2 use the eyaz.XGrid type while DGV2 is a plain DataGridView, so code shared
    ''' between the grids can rely only on members that both types expose.
    ''' </summary>
    Friend WithEvents DGV1 As eyaz.XGrid
    Friend WithEvents BIRIMLER As System.Windows.Forms.ComboBox
    Friend WithEvents XGrid2 As eyaz.XGrid
    Friend WithEvents Label45 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label26 As Label

    ''' <summary>
    ''' This field is declared without New, so it stays Nothing until assigned, and code that
    ''' disposes of it has to allow for Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' Starts as one empty table. It is Public, so other code may replace it while this form still
    ''' uses it.
    ''' </summary>
    Public tablo2 As New DataTable
End Class
