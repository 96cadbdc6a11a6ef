' Holds public fields of a Windows Forms form's partial class, a grid cell, a flag and a
' DataTable, which start as Nothing or False.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows
Imports LannolixWorks
Imports System.Net.Mail
Imports DevExpress.XtraEditors
Partial Public Class DEPISTEK_ONAY
    Inherits System.Windows.Forms.Form

    Public H_Hucre As System.Windows.Forms.DataGridViewCell

    Public H_ARA As Boolean

    Private components As System.ComponentModel.IContainer

    Public tablo2 As DataTable
End Class
