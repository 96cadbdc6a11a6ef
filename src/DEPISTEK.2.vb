' Builds the form's controls in its constructor and, on disposal, releases the designer's
' component container before letting the base form finish cleanup.
Imports LannolixWorks
Imports LannolixData
Imports DevExpress.XtraEditors.Controls
Partial Public Class DEPISTEK
    Inherits System.Windows.Forms.Form

    Public H_ARA As Boolean = False
    Dim SW As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Components are released only on explicit disposal, and only if the container was
            ' ever created.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
