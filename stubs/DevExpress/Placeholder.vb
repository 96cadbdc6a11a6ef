' Stand-in for the DevExpress controls library: only the types and members the program calls.
Namespace DevExpress.XtraEditors
    Public Class SimpleButton
        Inherits System.Windows.Forms.Button
    End Class
End Namespace
