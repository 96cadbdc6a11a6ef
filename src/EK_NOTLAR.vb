' Edits one note row in the nots table, keyed by the pair FTUR.Tag and TextBox7.Tag. Callers set
' both tags before calling not_oku or not_kaydet. not_oku fills TextBox1 and the radio buttons;
' not_kaydet replaces the row. Button3 saves and then closes, Button4 closes without saving, and
' Button1 deletes the row. RadioButton1 maps to a_uyar 1 and RadioButton2 to 0.
Imports eyaz.eyazdll4

Public Class EK_NOTLAR

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Saves by delete then insert, keyed on FTUR.Tag and TextBox7.Tag, so one pair holds at most
    ''' one note row after a save that succeeds. False when either statement fails.
    ''' </summary>
    Public Function not_kaydet() As Boolean

        Dim SQL As String = ""
        Dim UYAR As Long = 0

        SQL = ""
        SQL = "DELETE FROM " & KUL.tper & "nots"
        SQL = SQL & " WHERE (a_tur = " & FTUR.Tag & ") AND (a_id = " & TextBox7.Tag & ")"

        ' A failed delete stops the save before the insert runs.
        If SQL_KOS(SQL) = False Then
            SORU("Uyarı", "Kayıt işlemi tamamlanamadı. Lütfen tekrar deneyiniz.", "T") : Return False
        End If

        ' UYAR starts at 0, so if neither radio button is checked the row is stored with 0.
        If RadioButton1.Checked = True Then
            UYAR = 1
        End If

        If RadioButton2.Checked = True Then
            UYAR = 0
        End If

        SQL = ""
        SQL = "INSERT INTO " & KUL.tper & "nots"
        SQL = SQL & " (a_tur, a_id, a_not, a_uyar)"
        ' Doubling single quotes keeps apostrophes inside the N'' literal, and the N prefix keeps
        ' the note text as Unicode. This covers text set by code without a focus change, which
        ' bypasses the LostFocus replacement.
        SQL = SQL & " VALUES (" & Val(FTUR.Tag) & ", " & Val(TextBox7.Tag) & ", N'" & TextBox1.Text.Replace("'", "''") & "', " & UYAR & ")"

        If SQL_KOS(SQL) = False Then
            SORU("Uyarı", "Kayıt işlemi tamamlanamadı. Lütfen tekrar deneyiniz.", "T") : Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Only the first returned row is used. When no row exists, the text is cleared and
    ''' RadioButton1 is checked, so saving a new note stores a_uyar 1 unless changed. Any stored
    ''' a_uyar other than 1 checks RadioButton2.
    ''' </summary>
    Public Sub not_oku()

        Dim SQL As String = ""
        Dim TABLO As New DataTable

        SQL = "SELECT a_tur, a_id, a_not, a_uyar"
        SQL = SQL & " FROM " & KUL.tper & "nots"
        SQL = SQL & " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(TextBox7.Tag) & ")"

        TABLO = SQL_TABLO(SQL, "T", False, False, False)

        If TABLO.Rows.Count <> 0 Then
            TextBox1.Text = eyaz.eyazdll4.NULA(TABLO, 0, "a_not")
            If NULN(TABLO, 0, "a_uyar") = 1 Then
                RadioButton1.Checked = True
            Else
                RadioButton2.Checked = True
            End If
        Else
            TextBox1.Text = ""
            RadioButton1.Checked = True
        End If

    End Sub

    Private Sub EK_NOTLAR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Lisan_Yukle(eyaz.eyazdll4.B_PRJ, Me)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' The form closes only after both statements succeeded.
        If not_kaydet() = False Then Exit Sub
        Me.Dispose()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Me.Dispose()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim SQL As String = ""
        ' If deletion is not permitted, focus returns to the note box and nothing is deleted.
        If Genel.Kayit_Silebilirmi(Me) = False Then TextBox1.Focus() : Exit Sub
        SQL = "" : SQL = "DELETE FROM " & eyaz.eyazdll4.KUL.tper & "nots"
        SQL = SQL & " WHERE a_tur = " & Val(FTUR.Tag) & " AND a_id = " & Val(Me.TextBox7.Tag) & "" & ""
        ' On success only the text is cleared; the radio buttons keep their current state.
        If SQL_KOS(SQL) Then Me.TextBox1.Text = "" Else SORU("Uyarı", "Silme işlemi tamamlanamadı. Lütfen tekrar deneyiniz.", "T") : Exit Sub
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        ' Apostrophes become backticks when the box loses focus, so typed notes normally reach the
        ' database without single quotes.
        TextBox1.Text = TextBox1.Text.Replace("'", "`")
    End Sub
End Class
