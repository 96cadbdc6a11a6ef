' Designer part of a Windows form: the constructor builds its controls, public fields hold
' starting values, and Dispose releases the component container.
Imports DevExpress.XtraPrinting
Imports FastReport
Imports System.Drawing.Printing
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Tahsilat2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These public fields start as empty, False or zero, and any caller can change them.
    ''' </summary>
    Public SON As String = ""
    Public PUAN As Boolean = False
    Public PPUAN As Double = 0
    Public PYTL As Double = 0
    Public KPUAN As Double = 0
    Public PUANYER As Long = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, as on the finalizer path, components are left alone;
            ' Finally still runs the base disposal if this call throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
