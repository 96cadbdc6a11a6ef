' Loads id, code and name rows from a table named with the KUL.tfrm prefix and shows them six at a
' time on the buttons ME1 to ME6. Yukle0 runs the query and sets the row count MX and the window
' bounds PB and PS, then calls Yukle. Yukle fills the buttons for that window, shows or hides the
' arrows sola and saga, and raises X_Lannolix_Olay with the table. The arrow handlers shift the
' window by six and then select the first button of the new page.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports eyaz.eyazdll4

Partial Public Class But_Sube
    Public Event X_Lannolix_Olay(ByRef Veri As DataTable)
    Public Event X_Lannolix_Sec(ByVal Id As Long, ByVal Ad As String)
    Public M_ID As Long = 0
    Public S_ID As Long = 0
    Public DTX As New DataTable
    Public MX As Integer = 0
    Public PB As Integer = 0
    Public PS As Integer = 0

    ''' <summary>
    ''' Clears text and tag and hides every button, so buttons past the end of a short window stay
    ''' hidden after Yukle.
    ''' </summary>
    Public Sub GIZLE()
        ME1.Text = ""
        ME1.Tag = 0
        ME2.Text = ""
        ME2.Tag = 0
        ME3.Text = ""
        ME3.Tag = 0
        ME4.Text = ""
        ME4.Tag = 0
        ME5.Text = ""
        ME5.Tag = 0
        ME6.Text = ""
        ME6.Tag = 0

        ME1.BackColor = Color.Transparent
        ME2.BackColor = Color.Transparent
        ME3.BackColor = Color.Transparent
        ME4.BackColor = Color.Transparent
        ME5.BackColor = Color.Transparent
        ME6.BackColor = Color.Transparent

        ME1.Visible = False
        ME2.Visible = False
        ME3.Visible = False
        ME4.Visible = False
        ME5.Visible = False
        ME6.Visible = False
    End Sub

    ''' <summary>
    ''' B and S are 1-based inclusive row positions, and row a reads DTX index a-1. Past the sixth
    ''' row no button is picked and the If skips it.
    ''' </summary>
    Public Sub Yukle(ByVal B As Integer, ByVal S As Integer)
        GIZLE()
        Dim a As Integer = 0
        Dim b0 As Integer = 1
        Dim Btn As New SimpleButton
        For a = B To S
            Select Case b0
                Case 1
                    Btn = ME1
                Case 2
                    Btn = ME2
                Case 3
                    Btn = ME3
                Case 4
                    Btn = ME4
                Case 5
                    Btn = ME5
                Case 6
                    Btn = ME6
            End Select
            If b0 <= 6 Then
                Btn.Text = NULA(DTX, a - 1, "a_adi")
                Btn.Tag = NULA(DTX, a - 1, "a_id")
                Btn.Visible = True
                Btn.LookAndFeel.SkinName = "Lilian"
                Btn.ForeColor = Color.Black
            End If
            b0 += 1
        Next

        If MX <= 6 Then
            sola.Visible = False
            saga.Visible = False
        End If
        ' With MX=14, PB=7 and PS=12, both arrows show, since 12<14 and 7>1.
        If MX > 6 Then
            If PS < MX Then
                saga.Visible = True
            Else
                saga.Visible = False
            End If
            If PB > 1 Then
                sola.Visible = True
            Else
                sola.Visible = False
            End If
        End If

        RaiseEvent X_Lannolix_Olay(DTX)
    End Sub

    Public Sub Yukle0()
        Dim SRG As String = ""
        SRG = ""
        SRG = "SELECT a_id,  a_kod, a_adi"
        SRG += " FROM " & KUL.tfrm & "sube"
        SRG += " ORDER BY a_id"

        DTX = SQL_TABLO(SRG, "Y", False, False, False)
        Dim c As Integer = 0
        Dim s As Integer = 0
        s = DTX.Rows.Count
        ' With 14 rows the window is 1 to 6, and with 4 rows it is 1 to 4. With no rows PS is 0,
        ' so Yukle's loop does not run.
        If s > 6 Then
            PB = 1
            PS = 6
        Else
            PB = 1
            PS = s
        End If
        MX = s
        Yukle(PB, PS)
    End Sub

    ''' <summary>
    ''' All six buttons share X_Click, which the arrows also call with ME1.
    ''' </summary>
    Private Sub ButMekan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler ME1.Click, AddressOf X_Click
        AddHandler ME2.Click, AddressOf X_Click
        AddHandler ME3.Click, AddressOf X_Click
        AddHandler ME4.Click, AddressOf X_Click
        AddHandler ME5.Click, AddressOf X_Click
        AddHandler ME6.Click, AddressOf X_Click
    End Sub

    Private Sub saga_Click(sender As Object, e As EventArgs) Handles saga.Click
        If PS < MX Then
            PB = PS + 1
            ' With MX=14 and PB=7, 14-7=7 gives PS=12. The next click gives PB=13, and 1<6 gives
            ' PS=14.
            If MX - PB < 6 Then
                PS = MX
            Else
                PS = PB + 5
            End If
        End If
        Yukle(PB, PS)
        X_Click(ME1, New EventArgs)
    End Sub

    Private Sub sola_Click(sender As Object, e As EventArgs) Handles sola.Click
        If PB > 1 Then
            ' Windows start at 1, 7, 13 and so on, so from PB=13 this returns to 7 to 12.
            PB = PB - 6
            PS = PB + 5
        End If
        If PB = 0 Then PB = 1
        Yukle(PB, PS)
        X_Click(ME1, New EventArgs)
    End Sub
End Class
