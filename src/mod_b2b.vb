''' <summary>
''' B2B documents from suppliers, through the B2B service (srv_b2b): whether this company (its OIB)
''' takes part, and whether new documents wait. A service that can't be reached answers "no".
''' </summary>
Module mod_b2b

    ''' <summary>
    ''' The database of the B2B proxy that the incoming documents of the external interfaces are
    ''' read from (modVI_Postavke); an interface's own Baza (JUPITER - UVOZ) takes its place.
    ''' </summary>
    Public proxy_database As String = ""

    ''' <summary>True while this company takes part in B2B; the main window polls only then.</summary>
    Public b2b_aktivan As Boolean = False

    ''' <summary>Asks the B2B service whether the company with this OIB takes part in B2B.</summary>
    Public Function check_b2b(ByVal oib As String) As Boolean
        If Len(oib) = 0 Then Return False
        Try
            Dim klijent As New srv_b2b.IproxyClient()
            Return klijent.Check_B2B(oib)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Asks the B2B service whether new documents wait for this company.</summary>
    Public Function Provjeri_B2B() As Boolean
        If Len(mOIBKorisnika) = 0 Then Return False
        Try
            Dim klijent As New srv_b2b.IproxyClient()
            Return klijent.provjeriGlave(mOIBKorisnika)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The lines of one B2B document (frm_b2b_det): the supplier's lines from the B2B service, each
    ''' with our article it is linked to in Artikli_DobavljaciMAP (supplier found by its OIB in
    ''' Adresar.MB, article by SifraRobe): id_artikla 0 when not linked, the link's unit factor, the
    ''' article's Vrsta and its retail price at MT (mpc_kalk, -1 when it has none). A service that
    ''' can't be reached gives no lines.
    ''' </summary>
    Public Function fill_details_from_proxy(ByVal idDok As Integer, ByVal MT As Long, ByVal partnerOIB As String) As DataTable
        Dim dt As New DataTable
        For Each c As String In New String() {"NazArtikla", "SifraRobe", "JMJArtikla", "naziv_artikla", "sifra_artikla", "NazivArtikla", "jmj"}
            dt.Columns.Add(c, GetType(String))
        Next
        For Each c As String In New String() {"DokumentiDetId", "Dokumentiglaid", "moja_vrsta_artikla"}
            dt.Columns.Add(c, GetType(Integer))
        Next
        For Each c As String In New String() {"Robaid", "id_artikla"}
            dt.Columns.Add(c, GetType(Long))
        Next
        For Each c As String In New String() {"Kolicina", "FakCijena", "Rabat", "NabCijena", "faktorArtikla", "faktor", "mpc_kalk"}
            dt.Columns.Add(c, GetType(Decimal))
        Next
        Dim stavke As srv_b2b.Stavka() = Nothing
        Try
            Dim klijent As New srv_b2b.IproxyClient()
            stavke = klijent.dohvatiStavke(New srv_b2b.UlazStavka With {.glavaId = idDok, .oib = partnerOIB, .VrstaDok = ""})
        Catch ex As Exception
            Return dt
        End Try
        If stavke Is Nothing Then Return dt
        Dim partner As Long = 0
        Dim cmd As New SqlClient.SqlCommand("Select ID from Adresar where MB=@oib", myConnection)
        cmd.Parameters.AddWithValue("@oib", partnerOIB)
        Dim o As Object = cmd.ExecuteScalar()
        If o IsNot Nothing AndAlso Not IsDBNull(o) Then partner = CLng(o)
        For Each s As srv_b2b.Stavka In stavke
            Dim r As DataRow = dt.NewRow
            r("NazArtikla") = s.NazArtikla : r("DokumentiDetId") = s.DokumentiDetId : r("Dokumentiglaid") = s.Dokumentiglaid
            r("Robaid") = s.Robaid : r("SifraRobe") = s.SifraRobe : r("Kolicina") = s.Kolicina : r("FakCijena") = s.FakCijena
            r("Rabat") = s.Rabat : r("NabCijena") = s.NabCijena : r("JMJArtikla") = s.JMJArtikla : r("faktorArtikla") = s.FaktorArtikla
            r("NazivArtikla") = s.NazArtikla : r("jmj") = s.JMJArtikla : r("faktor") = s.FaktorArtikla
            r("id_artikla") = 0L : r("naziv_artikla") = "" : r("sifra_artikla") = "" : r("moja_vrsta_artikla") = 0 : r("mpc_kalk") = -1D
            Dim m As New SqlClient.SqlCommand("Select m.idartikla, m.udio_jmj, a.Naziv, a.Sifra, a.Vrsta, " & _
                "(Select MPC1 from Cjenik c where c.MT=@MT and c.IDArtikla=a.ID and c.Kasa=(Select MIN(Kasa) from Cjenik c2 where c2.MT=@MT and c2.IDArtikla=a.ID)) as MPC " & _
                "from Artikli_DobavljaciMAP m inner join Artikli a on m.idartikla=a.ID where m.iddobavljac=@partner and m.id_artikladob=@sifra", myConnection)
            m.Parameters.AddWithValue("@MT", MT)
            m.Parameters.AddWithValue("@partner", partner)
            m.Parameters.AddWithValue("@sifra", s.SifraRobe)
            Dim dtMap As New DataTable
            Using rd As SqlClient.SqlDataReader = m.ExecuteReader()
                dtMap.Load(rd)
            End Using
            If dtMap.Rows.Count > 0 Then
                r("id_artikla") = dtMap.Rows(0)("idartikla") : r("naziv_artikla") = dtMap.Rows(0)("Naziv") : r("sifra_artikla") = dtMap.Rows(0)("Sifra")
                r("moja_vrsta_artikla") = dtMap.Rows(0)("Vrsta") : r("faktor") = dtMap.Rows(0)("udio_jmj")
                If Not IsDBNull(dtMap.Rows(0)("MPC")) Then r("mpc_kalk") = dtMap.Rows(0)("MPC")
            End If
            dt.Rows.Add(r)
        Next
        Return dt
    End Function

End Module
