Partial Public Class But_Sube
    ''' <summary>
    ''' A branch button was pressed: its Tag (a_id) becomes S_ID and X_Lannolix_Sec reports the
    ''' branch. A slot emptied by GIZLE has Tag 0 and selects nothing.
    ''' </summary>
    Public Sub X_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim Btn As Control = TryCast(sender, Control)
        If Btn Is Nothing OrElse Val(Btn.Tag) = 0 Then Exit Sub
        S_ID = Val(Btn.Tag)
        RaiseEvent X_Lannolix_Sec(S_ID, Btn.Text)
    End Sub
End Class
