Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' The retail price (Cjenik.MPC1) of each article side by side for every active cost centre: one
''' row per article, one column per MT. Where an MT has several tills the price of its lowest till
''' number is shown. An article without a price at an MT leaves that cell empty.
''' </summary>
Public Class frmUsporedniPregledProdajnihCijena

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmUsporedniPregledProdajnihCijena_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboOdjeli.DataSource = SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, 'SVI ODJELI' as Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"
    End Sub

    ''' <summary>
    ''' Articles by cost centre: Sifra, Naziv, then one column per active MT named after it.
    ''' Odjel -1 means all departments; SamoRazlike keeps only the articles whose prices differ.
    ''' </summary>
    Public Shared Function UsporedbaCijena(ByVal Odjel As Long, ByVal SamoRazlike As Boolean) As DataTable
        Dim cmd As New SqlCommand("Select c.IDArtikla, a.Sifra, a.Naziv, c.MT, c.MPC1 from Cjenik c inner join Artikli a on c.IDArtikla=a.ID " & _
            "inner join MT on c.MT=MT.MT where MT.Aktivan=1 and (a.Odjel=@Odjel or @Odjel=-1) " & _
            "and c.Kasa=(Select MIN(c2.Kasa) from Cjenik c2 where c2.MT=c.MT and c2.IDArtikla=c.IDArtikla) order by a.Naziv, c.MT", myConnection)
        cmd.Parameters.Add("@Odjel", SqlDbType.BigInt).Value = Odjel
        Dim dtCijene As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dtCijene.Load(rd)
        End Using
        Dim dtMT As DataTable = SelectResult("Select MT, NazivMT from MT where Aktivan=1 order by MT", Nothing, True)

        Dim dt As New DataTable
        dt.Columns.Add("IDArtikla", GetType(Long))
        dt.Columns.Add("Sifra", GetType(String))
        dt.Columns.Add("Naziv", GetType(String))
        For Each m As DataRow In dtMT.Rows
            dt.Columns.Add(m("MT").ToString & " " & m("NazivMT").ToString, GetType(Decimal))
        Next
        Dim redovi As New Dictionary(Of Long, DataRow)
        For Each c As DataRow In dtCijene.Rows
            Dim id As Long = CLng(c("IDArtikla"))
            If Not redovi.ContainsKey(id) Then
                Dim r As DataRow = dt.NewRow
                r("IDArtikla") = id
                r("Sifra") = c("Sifra")
                r("Naziv") = c("Naziv")
                dt.Rows.Add(r)
                redovi(id) = r
            End If
            For Each m As DataRow In dtMT.Rows
                If CLng(m("MT")) = CLng(c("MT")) Then redovi(id)(m("MT").ToString & " " & m("NazivMT").ToString) = CDec(c("MPC1"))
            Next
        Next
        If SamoRazlike Then
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                Dim cijene As New List(Of Decimal)
                For k As Integer = 3 To dt.Columns.Count - 1
                    If Not IsDBNull(dt.Rows(i)(k)) AndAlso Not cijene.Contains(CDec(dt.Rows(i)(k))) Then cijene.Add(CDec(dt.Rows(i)(k)))
                Next
                If cijene.Count < 2 Then dt.Rows.RemoveAt(i)
            Next
        End If
        Return dt
    End Function

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            Dim dt As DataTable = UsporedbaCijena(CLng(cboOdjeli.SelectedValue), chkSamoRazlike.Checked)
            dgv.DataSource = dt
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
