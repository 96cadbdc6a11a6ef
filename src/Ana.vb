' Declares, as one part of the partial form class ANA, the controls the form keeps as Friend
' WithEvents fields. These are a MenuStrip with many menu items and separators, a Panel, several
' DevExpress SimpleButtons, a Timer, two Labels and a Btn_Klavye control. Because every field is
' WithEvents, any method elsewhere in the class that names a field in a Handles clause is attached
' when the field is assigned, and detached if the field is later reassigned. Friend access lets
' other code in the same assembly reach these controls directly.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ANA
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each ToolStripMenuItem and ToolStripSeparator below is only a field. Which item sits under
    ''' which menu is decided by the DropDownItems collection it is added to, not by the underscore
    ''' numbering in its name.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Field order does not follow the numbering, and separators and items are mixed together. Find
    ''' a member by its name, not by its position in this list, and do not read menu order from it.
    ''' </summary>
    Friend WithEvents A01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_06 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A05_01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A05_02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A04_01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02_03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_09 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A04_04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A04_05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents A02_07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02_05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02_01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A04_07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A04_09 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02_04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_01 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These separators are WithEvents like the menu items. A ToolStripSeparator only draws a
    ''' divider line, so in practice the WithEvents form matters only for the menu items.
    ''' </summary>
    Friend WithEvents A01_03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A01_05 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A01_08 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A01_12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A01_14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A02_02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A02_06 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A04_03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A04_06 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A04_08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A04_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A04_11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02_08 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A04_12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02_09 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02_10 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' B_Kapat and the other B_ buttons are DevExpress SimpleButton controls, not the standard
    ''' Button class. Their appearance properties come from the XtraEditors library, while Click is
    ''' still the usual Control event.
    ''' </summary>
    Friend WithEvents B_Kapat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents A01_16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A02_11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A01_18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_06 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_08_01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_08_02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02_12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_09 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so a Tick handler can update Label6 or
    ''' Label7 directly without Invoke. It ticks only while Enabled is True.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents A01_19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A04_13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A04_14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02_13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02_14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_02_01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_02_02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A02_15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents B_Masa As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents B_Hizli As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents B_Paket As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents A06 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A06_01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A06_02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A04_15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A03_11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents B_Siptakip As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents B_Yerles As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents B_Oda As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Btn_Klavye is a type from the ADISYON namespace rather than a framework control. Renaming or
    ''' moving that type breaks this declaration.
    ''' </summary>
    Friend WithEvents Btn_Klavye1 As ADISYON.Btn_Klavye
    ''' <summary>
    ''' From here on the type is written as a bare ToolStripMenuItem. That compiles only while
    ''' System.Windows.Forms is imported for the file or project, whereas the earlier fully
    ''' qualified fields do not depend on that import.
    ''' </summary>
    Friend WithEvents A03_02_03 As ToolStripMenuItem
    Friend WithEvents A03_02_04 As ToolStripMenuItem
    Friend WithEvents A01_20 As ToolStripMenuItem
    Friend WithEvents A04_16 As ToolStripMenuItem
    Friend WithEvents A03_12 As ToolStripMenuItem
    ''' <summary>
    ''' This field and the others without an A-number keep a long name built from their item text
    ''' instead of the numbered scheme. A Handles clause must use this exact name, so renaming the
    ''' field means updating every clause that refers to it.
    ''' </summary>
    Friend WithEvents MasaKullanımKişiSayısıGrafiğiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents A03_13 As ToolStripMenuItem
    Friend WithEvents YemekSepetiEntegrasyonuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AdisyonListesiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TelefonAramaKayıtlarıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents A04_17 As ToolStripMenuItem
    ''' <summary>
    ''' A03_02_05 continues the A03_02_ group that starts at A03_02_01. As with the rest, adding it
    ''' to a parent item is what places it in the menu, not its name.
    ''' </summary>
    Friend WithEvents A03_02_05 As ToolStripMenuItem
    Friend WithEvents MasaSatışOrtalamasıToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' The class ends here with only field declarations, so events on these controls are handled
    ''' only by methods that list them in Handles clauses or attach to them with AddHandler.
    ''' </summary>
    Friend WithEvents RestoranÖzetiToolStripMenuItem As ToolStripMenuItem
End Class
