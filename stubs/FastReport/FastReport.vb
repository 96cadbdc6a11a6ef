' Stand-in for the report engine FastReport .NET (FastReport.dll), which can't be had here.
' Report loads a .frx template: the text of its ReportTitleBand is the title, each DataBand names
' a registered data source and shows the columns its TextObjects reference ([VERI.a_kod]).
' Prepare takes those columns from the registered tables; ShowPrepared shows them in the
' PreviewControl (the title, then one grid per band), whose toolbar has FastReport's Print command;
' Print writes them as text to rapor_yazici.txt next to the program (no printer is attached here).
Imports System.Text.RegularExpressions

Namespace FastReport

    Public Class Report
        Public Property Preview As Preview.PreviewControl
        Private Baslik As String = ""

        Private ReadOnly Bantlar As New List(Of KeyValuePair(Of String, List(Of String)))
        Private ReadOnly Veriler As New Dictionary(Of String, DataTable)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly Hazir As New List(Of DataTable)

        Public Sub Load(dosya As String)
            Dim x As XDocument = XDocument.Load(dosya)
            Bantlar.Clear()
            For Each t As XElement In x.Descendants("ReportTitleBand").Descendants("TextObject")
                Baslik = t.@Text
                Exit For
            Next
            For Each b As XElement In x.Descendants("DataBand")
                Dim ad As String = b.@DataSource
                Dim kolonlar As New List(Of String)
                For Each t As XElement In b.Descendants("TextObject")
                    For Each m As Match In Regex.Matches(If(t.@Text, ""), "\[" & Regex.Escape(ad) & "\.([^\]]+)\]")
                        kolonlar.Add(m.Groups(1).Value)
                    Next
                Next
                Bantlar.Add(New KeyValuePair(Of String, List(Of String))(ad, kolonlar))
            Next
        End Sub

        Public Sub RegisterData(tablo As DataTable, ad As String)
            Veriler(ad) = tablo
        End Sub

        Public Function Prepare() As Boolean
            Hazir.Clear()
            For Each b In Bantlar
                If Not Veriler.ContainsKey(b.Key) Then Continue For
                Dim kaynak As DataTable = Veriler(b.Key)
                Dim kolonlar As String() = b.Value.Where(Function(k) kaynak.Columns.Contains(k)).ToArray()
                Dim t As DataTable = If(kolonlar.Length = 0, kaynak.Copy(), kaynak.DefaultView.ToTable(False, kolonlar))
                t.TableName = b.Key
                Hazir.Add(t)
            Next
            Return True
        End Function

        Public Sub ShowPrepared()
            Preview.Report = Me
            Preview.Goster(Baslik, Hazir)
        End Sub

        Public Sub Print()
            Dim s As New Text.StringBuilder
            s.AppendLine(Baslik & "  " & Now.ToString("dd.MM.yyyy HH:mm:ss"))
            For Each t As DataTable In Hazir
                s.AppendLine(String.Join(" | ", t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each r As DataRow In t.Rows
                    s.AppendLine(String.Join(" | ", r.ItemArray.Select(Function(v) Convert.ToString(v))))
                Next
            Next
            IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rapor_yazici.txt"), s.ToString() & Environment.NewLine)
        End Sub
    End Class

End Namespace

Namespace FastReport.Preview

    Public Class PreviewControl
        Inherits Panel

        ''' <summary>The report shown; the toolbar's Print command prints it.</summary>
        Public Property Report As Report

        Public Sub New()
            AutoScroll = True
            BackColor = Color.White
        End Sub

        Friend Sub Goster(baslik As String, tablolar As List(Of DataTable))
            Controls.Clear()
            For i As Integer = tablolar.Count - 1 To 0 Step -1
                Dim g As New DataGridView With {.Dock = DockStyle.Top, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, .DataSource = tablolar(i), .Name = tablolar(i).TableName}
                g.Height = g.ColumnHeadersHeight + (tablolar(i).Rows.Count + 1) * g.RowTemplate.Height
                Controls.Add(g)
            Next
            Controls.Add(New Label With {.Dock = DockStyle.Top, .Height = 40, .Text = baslik, .Font = New Font(Font.FontFamily, 14, FontStyle.Bold)})
            Dim arac As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
            arac.Items.Add(New ToolStripButton("Yazdır", Nothing, Sub() Print()) With {.Name = "Yazdir"})
            Controls.Add(arac)
        End Sub

        Public Sub Print()
            Report.Print()
        End Sub
    End Class

End Namespace
