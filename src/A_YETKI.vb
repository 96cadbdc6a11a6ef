' Lets an operator view, edit, save and copy per-user menu permissions kept in the men_yetki_resto
' table. user_doldur fills two user combos whose item text carries the user id from character 111
' on. yetki_yukle reads that id from K_Combo and builds TV1 from the main form's menu, tagging
' each listed item "(E)-" in green or "(H)-" in red from the stored a_yetki value. The button and
' context-menu handlers only rewrite those four-character prefixes and colours. Button3_Click
' turns the prefixes back into rows for the user id that yetki_yukle left in Button1.Tag, and
' Button6_Click copies one user's rows to another in SQL without using the tree.
Imports eyaz.eyazdll4
Public Class A_YETKI
    ''' <summary>
    ''' Fills both user combos with the same list, so the source and target users for a copy can be
    ''' picked independently.
    ''' </summary>
    Public Sub user_doldur()
        Dim batch As String
        Dim kullanici_tablo As New DataTable

        batch = ""
        batch = "SELECT a_kod, a_adi, a_id"
        batch = batch & " FROM tbl_user"
        batch = batch & " ORDER BY a_adi"
        kullanici_tablo = eyaz.eyazdll4.SQL_TABLO(B_SQL, batch, "T", False, False, False)
        K_Combo.Items.Clear()
        K_Combo2.Items.Clear()
        For ix As Long = 0 To kullanici_tablo.Rows.Count - 1
            ' Each item is a 10-wide code field, then a 100-wide name field, then the numeric id.
            ' The id therefore starts at character 111, which is where the Mid calls elsewhere in
            ' the form read it.
            K_Combo.Items.Add(eyaz.eyazdll4.Yasla(eyaz.eyazdll4.NULA(kullanici_tablo, ix, "a_kod"), 10, "SOL") + eyaz.eyazdll4.Yasla(eyaz.eyazdll4.NULA(kullanici_tablo, ix, "a_adi"), 100, "SOL") & eyaz.eyazdll4.NULN(kullanici_tablo, ix, "a_id"))
            K_Combo2.Items.Add(eyaz.eyazdll4.Yasla(eyaz.eyazdll4.NULA(kullanici_tablo, ix, "a_kod"), 10, "SOL") + eyaz.eyazdll4.Yasla(eyaz.eyazdll4.NULA(kullanici_tablo, ix, "a_adi"), 100, "SOL") & eyaz.eyazdll4.NULN(kullanici_tablo, ix, "a_id"))
        Next
        ' Setting SelectedIndex to 0 needs at least one user row; on an empty list the assignment
        ' raises an exception.
        K_Combo.SelectedIndex = 0
        K_Combo2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds TV1 for the user shown in K_Combo. Top-level main-menu items become children of the
    ''' root node, and their direct dropdown items become grandchildren. Only items whose Tag is
    ''' found in MENU_YETKI.tablo are added.
    ''' </summary>
    Public Sub yetki_yukle()
        Dim ybatch As String
        Dim ytablo As DataTable
        Dim uyebul As Long
        Dim i1 As Integer = 0
        Dim c2 As Integer = 0
        Dim c3 As Integer = 0
        Dim c4 As Integer = 0

        ' MENU_YETKI.tablo is the list of permission-controlled menu names that both loading and
        ' saving match against by a_name.
        Dim MENU_YETKI As New menu_yetki(Val(Trim(Genel.paket_mod)))
        ' Val reads the leading number after the 110 fixed-width characters. For example, code +
        ' name + "42" gives 42. If nothing numeric follows, Val yields 0.
        uyebul = Val(Mid(K_Combo.Text, 111, Len(K_Combo.Text)))

        TV1.Nodes.Clear()
        ' The root node has key "0" and shows the whole combo text. All the other handlers reach
        ' the tree through this key.
        TV1.Nodes.Add("0", K_Combo.Text)

        For Each it0 As ToolStripMenuItem In Genel.F_Ana.MenuStrip1.Items
            ' Arama_Yap gives a row index of 0 or more when the menu item's Tag appears in the
            ' a_name column.
            If Arama_Yap(MENU_YETKI.tablo, "a_name", it0.Tag) >= 0 Then
                ybatch = ""
                ybatch = "SELECT a_menukod, a_menuadi, a_yetki, a_name "
                ybatch = ybatch & " FROM " & KUL.tfrm & "men_yetki_resto "
                ' Single quotes in the Tag are doubled so that the value stays inside the N'...'
                ' literal.
                ybatch = ybatch & " WHERE a_name = N'" & Replace(it0.Tag, "'", "''") & "' and a_userid = " & uyebul & " "
                ybatch = ybatch & " ORDER BY a_menukod"

                ytablo = SQL_TABLO(B_SQL, ybatch, "T", False, False, False)
                '-----------------
                '(1)
                '-----------------
                If NULA(ytablo, 0, "a_yetki") = "E" Then
                    ' The node key is the menu item's Tag, so it becomes the TreeNode Name that
                    ' Button3_Click later looks up in MENU_YETKI.tablo.
                    TV1.Nodes.Item("0").Nodes.Add(it0.Tag, "(E)" & "-" & it0.Text)
                    TV1.Nodes.Item("0").Nodes.Item(it0.Tag).ForeColor = Color.Green
                Else
                    TV1.Nodes.Item("0").Nodes.Add(it0.Tag, "(H)" & "-" & it0.Text)
                    TV1.Nodes.Item("0").Nodes.Item(it0.Tag).ForeColor = Color.Red
                End If
            End If
            '---------------------
            '---------------------
            For i1 = 0 To it0.DropDownItems.Count - 1
                ' Children are added under the parent's node, found by the parent's Tag key in the
                ' root's Nodes collection.
                If Arama_Yap(MENU_YETKI.tablo, "a_name", it0.DropDownItems.Item(i1).Tag) >= 0 Then
                    ybatch = ""
                    ybatch = "SELECT a_menukod, a_menuadi, a_yetki, a_name "
                    ybatch = ybatch & " FROM " & KUL.tfrm & "men_yetki_resto "
                    ybatch = ybatch & " WHERE a_name = N'" & Replace(it0.DropDownItems.Item(i1).Tag, "'", "''") & "' and a_userid = " & uyebul & " "
                    ybatch = ybatch & " ORDER BY a_menukod"
                    ytablo = SQL_TABLO(B_SQL, ybatch, "T", False, False, False)

                    '-----------------
                    '(1)
                    '-----------------

                    If NULA(ytablo, 0, "a_yetki") = "E" Then
                        TV1.Nodes.Item("0").Nodes.Item(it0.Tag).Nodes.Add(it0.DropDownItems.Item(i1).Tag, "(E)" & "-" & it0.DropDownItems.Item(i1).Text)
                        TV1.Nodes.Item("0").Nodes.Item(it0.Tag).Nodes(it0.DropDownItems.Item(i1).Tag).ForeColor = Color.Green
                    Else
                        TV1.Nodes.Item("0").Nodes.Item(it0.Tag).Nodes.Add(it0.DropDownItems.Item(i1).Tag, "(H)" & "-" & it0.DropDownItems.Item(i1).Text)
                        TV1.Nodes.Item("0").Nodes.Item(it0.Tag).Nodes(it0.DropDownItems.Item(i1).Tag).ForeColor = Color.Red
                    End If
                End If
            Next
        Next
        ' ExpandAll shows every level at once, so the user sees each item's state after loading.
        TV1.Nodes("0").ExpandAll()
        ' The user id is stored on the button even when it is 0. Button3_Click rejects 0 or less.
        Me.Button1.Tag = uyebul
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Sets the tag to "1" before the form is disposed, which also closes it.
        Button2.Tag = "1"
        Me.Dispose()
    End Sub

    Private Sub A_YETKI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The combos must be filled here, before any load, save or copy reads a user id out of
        ' their text.
        Call user_doldur()
        Call Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call yetki_yukle()
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Chr(13) is Enter. The key is swallowed and focus moves to Button1 instead.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Button1.Focus()
            Exit Sub
        End If
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim batch As String
        Dim MENU_YETKI As New menu_yetki(Val(Trim(Genel.paket_mod)))
        Dim uyebul As Long
        ' The save targets the user the tree was last loaded for, as recorded in Button1.Tag by
        ' yetki_yukle, not the one currently shown in K_Combo.
        Dim uyebul2 As Long = Val(Convert.ToString(Me.Button1.Tag))
        uyebul = Val(Mid(K_Combo2.Text, 111, Len(K_Combo2.Text)))

        ' An id of 0 means no tree has been loaded, or the combo text had no number from
        ' character 111 on when it was.
        If uyebul2 <= 0 Then
            SORU("Dikkat", "Kullanıcı kaydı bulunamıyor.", "T")
            K_Combo.Focus()
            Exit Sub
        End If
        '-----------------------------------------
        batch = ""
        ' Every stored row for the user is removed first, so the inserts below form the complete
        ' new set. A node whose Name is not in MENU_YETKI.tablo gets no row back.
        batch = "DELETE FROM " & KUL.tfrm & "men_yetki_resto"
        batch = batch & " WHERE(a_userid = " & uyebul2 & ")"
        SQL_KOS(batch, False)
        '-----------------------------------------

        For Each it0 As TreeNode In TV1.Nodes.Item("0").Nodes
            Dim i1 As Long = Arama_Yap(MENU_YETKI.tablo, "a_name", it0.Name)
            '---------------------
            If i1 >= 0 Then
                ' The state comes only from the four-character text prefix. "(E)-" stores E, and
                ' any other text stores H.
                If Mid(it0.Text, 1, 4) = "(E)-" Then
                    '-----------------------------------------
                    batch = ""
                    batch = "INSERT INTO " & KUL.tfrm & "men_yetki_resto (a_userid, a_name, a_menukod, a_menuadi, a_yetki)"
                    ' a_menukod and a_menuadi are taken from row i1 of MENU_YETKI.tablo, not from
                    ' the tree. Only a_name and the E/H state come from the node.
                    batch = batch & " VALUES (" & uyebul2 & ", '" & Replace(it0.Name, "'", "''") & "', '" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menukod"), "'", "''") & "', '" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menuadi"), "'", "''") & "', 'E')"
                    SQL_KOS(batch, False)
                    '-----------------------------------------------
                Else
                    '-----------------------------------------
                    batch = ""
                    batch = "INSERT INTO " & KUL.tfrm & "men_yetki_resto (a_userid, a_name, a_menukod, a_menuadi, a_yetki)"
                    batch = batch & " VALUES (" & uyebul2 & ", N'" & Replace(it0.Name, "'", "''") & "', N'" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menukod"), "'", "''") & "', N'" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menuadi"), "'", "''") & "', 'H')"
                    SQL_KOS(batch, False)
                    '-----------------------------------------------
                End If
            End If

            For Each it1 As TreeNode In it0.Nodes

                ' i1 is reused as the row index for each level. It is looked up again before the
                ' insert at that level reads it.
                i1 = Arama_Yap(MENU_YETKI.tablo, "a_name", it1.Name)
                '---------------------
                If i1 >= 0 Then
                    If Mid(it1.Text, 1, 4) = "(E)-" Then
                        '-----------------------------------------
                        batch = ""
                        batch = "INSERT INTO " & KUL.tfrm & "men_yetki_resto (a_userid, a_name, a_menukod, a_menuadi, a_yetki)"
                        batch = batch & " VALUES (" & uyebul2 & ", N'" & Replace(it1.Name, "'", "''") & "', N'" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menukod"), "'", "''") & "', N'" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menuadi"), "'", "''") & "', 'E')"
                        SQL_KOS(batch, False)
                        '-----------------------------------------------
                    Else
                        '-----------------------------------------
                        batch = ""
                        batch = "INSERT INTO " & KUL.tfrm & "men_yetki_resto (a_userid, a_name, a_menukod, a_menuadi, a_yetki)"
                        batch = batch & " VALUES (" & uyebul2 & ", N'" & Replace(it1.Name, "'", "''") & "', N'" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menukod"), "'", "''") & "', N'" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menuadi"), "'", "''") & "', 'H')"
                        SQL_KOS(batch, False)
                        '-----------------------------------------------
                    End If
                End If

                For Each it2 As TreeNode In it1.Nodes

                    i1 = Arama_Yap(MENU_YETKI.tablo, "a_name", it2.Name)
                    '---------------------
                    If i1 >= 0 Then
                        If Mid(it2.Text, 1, 4) = "(E)-" Then
                            '-----------------------------------------
                            batch = ""
                            batch = "INSERT INTO " & KUL.tfrm & "men_yetki_resto (a_userid, a_name, a_menukod, a_menuadi, a_yetki)"
                            batch = batch & " VALUES (" & uyebul2 & ", N'" & Replace(it2.Name, "'", "''") & "', N'" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menukod"), "'", "''") & "', N'" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menuadi"), "'", "''") & "', 'E')"
                            SQL_KOS(batch, False)
                            '-----------------------------------------------
                        Else
                            '-----------------------------------------
                            batch = ""
                            batch = "INSERT INTO " & KUL.tfrm & "men_yetki_resto (a_userid, a_name, a_menukod, a_menuadi, a_yetki)"
                            batch = batch & " VALUES (" & uyebul2 & ", N'" & Replace(it2.Name, "'", "''") & "', '" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menukod"), "'", "''") & "', N'" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menuadi"), "'", "''") & "', 'H')"
                            SQL_KOS(batch, False)
                            '-----------------------------------------------
                        End If
                    End If


                    '-------------------
                    '-------------------
                    For Each it3 As TreeNode In it2.Nodes
                        i1 = Arama_Yap(MENU_YETKI.tablo, "a_name", it3.Name)
                        '---------------------
                        If i1 >= 0 Then
                            If Mid(it3.Text, 1, 4) = "(E)-" Then
                                '-----------------------------------------
                                batch = ""
                                batch = "INSERT INTO " & KUL.tfrm & "men_yetki_resto (a_userid, a_name, a_menukod, a_menuadi, a_yetki)"
                                batch = batch & " VALUES (" & uyebul2 & ", N'" & Replace(it3.Name, "'", "''") & "', '" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menukod"), "'", "''") & "', N'" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menuadi"), "'", "''") & "', 'E')"
                                SQL_KOS(batch, False)
                                '-----------------------------------------------
                            Else
                                '-----------------------------------------
                                batch = ""
                                batch = "INSERT INTO " & KUL.tfrm & "men_yetki_resto (a_userid, a_name, a_menukod, a_menuadi, a_yetki)"
                                batch = batch & " VALUES (" & uyebul2 & ", N'" & Replace(it3.Name, "'", "''") & "', '" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menukod"), "'", "''") & "', N'" & Replace(NULA(MENU_YETKI.tablo, i1, "a_menuadi"), "'", "''") & "', 'H')"
                                SQL_KOS(batch, False)
                                '-----------------------------------------------
                            End If
                        End If
                    Next
                    '-------------------
                    '-------------------

                Next
            Next
        Next
        ' Reached once every node at all four levels has been visited.
        SORU("Bilgi", "Kayıt başarıyla saklandı", "T")
        '--------------
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim batch As String = ""
        Dim ix As Integer = 0
        Dim ix2 As Integer = 0
        Dim ix3 As Integer = 0
        Dim ix4 As Integer = 0

        ' Sets every node under the root, down to four levels, to "(E)-" and green. The root keeps
        ' its text. For example, "(H)-Satis" has Mid(text, 5) equal to "Satis" and becomes
        ' "(E)-Satis".
        For ix = 0 To TV1.Nodes("0").Nodes.Count - 1
            batch = ""
            batch = TV1.Nodes("0").Nodes(ix).Text
            ' Mid from character 5 drops the existing four-character "(E)-" or "(H)-" prefix
            ' before the new one is added.
            TV1.Nodes("0").Nodes(ix).Text = "(E)" & "-" & Mid(batch, 5, Len(batch))
            TV1.Nodes("0").Nodes(ix).ForeColor = Color.Green
            For ix2 = 0 To TV1.Nodes("0").Nodes(ix).Nodes.Count - 1
                batch = ""
                batch = TV1.Nodes("0").Nodes(ix).Nodes(ix2).Text
                TV1.Nodes("0").Nodes(ix).Nodes(ix2).Text = "(E)" & "-" & Mid(batch, 5, Len(batch))
                TV1.Nodes("0").Nodes(ix).Nodes(ix2).ForeColor = Color.Green

                For ix3 = 0 To TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes.Count - 1
                    batch = ""
                    batch = TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Text
                    TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Text = "(E)" & "-" & Mid(batch, 5, Len(batch))
                    TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).ForeColor = Color.Green

                    For ix4 = 0 To TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Nodes.Count - 1
                        batch = ""
                        batch = TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Nodes(ix4).Text
                        TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Nodes(ix4).Text = "(E)" & "-" & Mid(batch, 5, Len(batch))
                        TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Nodes(ix4).ForeColor = Color.Green

                    Next
                Next

            Next
        Next
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ix As Integer = 0
        Dim ix2 As Integer = 0
        Dim ix3 As Integer = 0
        Dim ix4 As Integer = 0
        Dim batch As String = ""

        ' Mirror of Button4_Click: every node under the root, down to four levels, becomes "(H)-"
        ' in red.
        For ix = 0 To TV1.Nodes("0").Nodes.Count - 1
            batch = ""
            batch = TV1.Nodes("0").Nodes(ix).Text
            TV1.Nodes("0").Nodes(ix).Text = "(H)" & "-" & Mid(batch, 5, Len(batch))
            TV1.Nodes("0").Nodes(ix).ForeColor = Color.Red
            For ix2 = 0 To TV1.Nodes("0").Nodes(ix).Nodes.Count - 1
                batch = ""
                batch = TV1.Nodes("0").Nodes(ix).Nodes(ix2).Text
                TV1.Nodes("0").Nodes(ix).Nodes(ix2).Text = "(H)" & "-" & Mid(batch, 5, Len(batch))
                TV1.Nodes("0").Nodes(ix).Nodes(ix2).ForeColor = Color.Red

                For ix3 = 0 To TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes.Count - 1
                    batch = ""
                    batch = TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Text
                    TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Text = "(H)" & "-" & Mid(batch, 5, Len(batch))
                    TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).ForeColor = Color.Red

                    For ix4 = 0 To TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Nodes.Count - 1
                        batch = ""
                        batch = TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Nodes(ix4).Text
                        TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Nodes(ix4).Text = "(H)" & "-" & Mid(batch, 5, Len(batch))
                        TV1.Nodes("0").Nodes(ix).Nodes(ix2).Nodes(ix3).Nodes(ix4).ForeColor = Color.Red

                    Next
                Next

            Next
        Next
    End Sub

    ''' <summary>
    ''' Copies every permission row of the K_Combo user to the K_Combo2 user directly in the table.
    ''' The tree is neither read nor changed.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim batch As String
        Dim uyebul As Long = Val(Mid(K_Combo.Text, 111, Len(K_Combo.Text)))
        Dim uyebul2 As Long = Val(Mid(K_Combo2.Text, 111, Len(K_Combo2.Text)))
        ' Both ids come from character 111 of their combo text. A value of 0 or less means there
        ' is no usable user.
        If uyebul <= 0 Then
            SORU("Hata", "Yetkileri kopyalanacak kullanıcı seçilmemiş.", "T")
            K_Combo.Focus()
            Exit Sub
        End If
        If uyebul2 <= 0 Then
            SORU("Hata", "Yetkilerin kopyalanacağı kullanıcı seçilmemiş.", "T")
            K_Combo2.Focus()
            Exit Sub
        End If
        ' The full item text includes the id, so equal texts mean the same user would be both
        ' source and target.
        If K_Combo.Text = K_Combo2.Text Then
            SORU("Hata", "Yetkileri kopyalanacak ve yetkilerin kopyalanacağı kullanıcı aynı olamaz.", "T")
            K_Combo.Focus()
            Exit Sub
        End If

        FARE(Me, 1)
        '---------------------
        batch = ""
        ' The target's existing rows are deleted first, so the copy replaces them rather than
        ' merging. If the source has no rows, the target ends with none.
        batch = "DELETE FROM " & KUL.tfrm & "men_yetki_resto"
        batch = batch & " WHERE(a_userid = " & uyebul2 & ")"
        SQL_KOS(batch, False)
        '---------------------
        batch = ""
        batch = "INSERT INTO " & KUL.tfrm & "men_yetki_resto"
        batch = batch & " (a_userid, a_menukod, a_menuadi, a_yetki, a_name)"
        ' The target id is written as a constant column, so every selected source row is inserted
        ' under the target user with its other values unchanged.
        batch = batch & " SELECT " & uyebul2 & " AS a_userid, a_menukod, a_menuadi, a_yetki, a_name"
        batch = batch & " FROM " & KUL.tfrm & "men_yetki_resto"
        batch = batch & " WHERE(a_userid = " & uyebul & ")"
        ' Only the result of the insert decides which message is shown. The FARE(Me, 0) call below
        ' runs in both cases.
        If SQL_KOS(batch, False) = True Then
            SORU("Bilgi", "Yetki aktarım kopyalaması tamamlandı", "T")
        Else
            SORU("Hata", "Yetki aktarım kopyalaması tamamlanamadı !!!!", "T")
        End If
        K_Combo.Focus()
        FARE(Me, 0)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        TV1.Nodes("0").ExpandAll()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        TV1.Nodes("0").Collapse()
    End Sub

    Private Sub TV1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TV1.AfterSelect

    End Sub

    Private Sub TV1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TV1.MouseDown
        ' A right-click only opens ContextMenu1 at the click point. The menu items then act on
        ' TV1.SelectedNode, which this handler does not change.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim myPosition As New System.Drawing.Point(e.X, e.Y)
            ContextMenu1.Show(TV1, myPosition)
        End If
    End Sub

    Private Sub SU_MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SU_MenuItem7.Click
        ' Changes only the selected node. Its children keep their prefixes.
        TV1.SelectedNode.Text = "(E)" & "-" & Mid(TV1.SelectedNode.Text, 5, Len(TV1.SelectedNode.Text))
        TV1.SelectedNode.ForeColor = Color.Green
    End Sub

    Private Sub SU_MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SU_MenuItem8.Click
        ' Changes only the selected node to "(H)-" in red, leaving its children as they are.
        TV1.SelectedNode.Text = "(H)" & "-" & Mid(TV1.SelectedNode.Text, 5, Len(TV1.SelectedNode.Text))
        TV1.SelectedNode.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Sets the selected node and its descendants, down to four levels below it, to "(E)-" in
    ''' green.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        TV1.SelectedNode.Text = "(E)" & "-" & Mid(TV1.SelectedNode.Text, 5, Len(TV1.SelectedNode.Text))
        TV1.SelectedNode.ForeColor = Color.Green
        For Each it0 As TreeNode In TV1.SelectedNode.Nodes

            it0.Text = "(E)" & "-" & Mid(it0.Text, 5, Len(it0.Text))
            it0.ForeColor = Color.Green

            For Each it1 As TreeNode In it0.Nodes

                it1.Text = "(E)" & "-" & Mid(it1.Text, 5, Len(it1.Text))
                it1.ForeColor = Color.Green

                For Each it2 As TreeNode In it1.Nodes

                    it2.Text = "(E)" & "-" & Mid(it2.Text, 5, Len(it2.Text))
                    it2.ForeColor = Color.Green

                    For Each it3 As TreeNode In it2.Nodes

                        it3.Text = "(E)" & "-" & Mid(it3.Text, 5, Len(it3.Text))
                        it3.ForeColor = Color.Green

                    Next
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Same cascade as MenuItem1_Click, but every node becomes "(H)-" in red.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        TV1.SelectedNode.Text = "(H)" & "-" & Mid(TV1.SelectedNode.Text, 5, Len(TV1.SelectedNode.Text))
        TV1.SelectedNode.ForeColor = Color.Red
        For Each it0 As TreeNode In TV1.SelectedNode.Nodes

            it0.Text = "(H)" & "-" & Mid(it0.Text, 5, Len(it0.Text))
            it0.ForeColor = Color.Red

            For Each it1 As TreeNode In it0.Nodes

                it1.Text = "(H)" & "-" & Mid(it1.Text, 5, Len(it1.Text))
                it1.ForeColor = Color.Red

                For Each it2 As TreeNode In it1.Nodes

                    it2.Text = "(H)" & "-" & Mid(it2.Text, 5, Len(it2.Text))
                    it2.ForeColor = Color.Red

                    For Each it3 As TreeNode In it2.Nodes

                        it3.Text = "(H)" & "-" & Mid(it3.Text, 5, Len(it3.Text))
                        it3.ForeColor = Color.Red

                    Next
                Next
            Next
        Next
    End Sub

    Private Sub SU_MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SU_MenuItem9.Click

    End Sub
End Class
