Imports DevExpress.XtraReports.UI

''' <summary>
''' The promotions of an MT as frmIzbornikIspisaAkcije prints them through
''' dx_ispis("xrptAkcijeArtikala"): each promotion's name, article, from and to dates and price
''' (Naziv, IDArtikla, NazivArtikla, DatumOd, DatumDo, MPC1) under the company and the report's
''' name. The captions are the controls dx_ispis fills by name.
''' </summary>
Public Class xrptAkcijeArtikala
    Inherits XtraReport

    Public Sub New()
        Name = "xrptAkcijeArtikala"
        Dim zaglavlje As New ReportHeaderBand With {.HeightF = 60}
        zaglavlje.Controls.AddRange(New XRControl() {xrpt_kalo.Polje("NazivKorisnika", 0, 0, 400), xrpt_kalo.Polje("AdresaKorisnika", 0, 18, 400), xrpt_kalo.Polje("NazivReporta", 0, 40, 627)})
        Dim naslovi As New PageHeaderBand With {.HeightF = 20}
        naslovi.Controls.AddRange(New XRControl() {xrpt_kalo.Polje("lbl_akcija", 0, 0, 130, "Akcija"), xrpt_kalo.Polje("lbl_sifra", 130, 0, 50, "ID"), xrpt_kalo.Polje("lbl_naziv_artikla", 180, 0, 180),
                                   xrpt_kalo.Polje("mDatumOd", 360, 0, 100), xrpt_kalo.Polje("lbl_datum_do", 460, 0, 100, "Datum do"), xrpt_kalo.Polje("mMPC1", 560, 0, 67)})
        Dim stavke As New DetailBand With {.HeightF = 18}
        stavke.Controls.AddRange(New XRControl() {xrpt_kalo.Polje("Naziv", 0, 0, 130, , "Naziv"), xrpt_kalo.Polje("IDArtikla", 130, 0, 50, , "IDArtikla"), xrpt_kalo.Polje("NazivArtikla", 180, 0, 180, , "NazivArtikla"),
                                  xrpt_kalo.Polje("DatumOd", 360, 0, 100, , "DatumOd"), xrpt_kalo.Polje("DatumDo", 460, 0, 100, , "DatumDo"), xrpt_kalo.Polje("MPC1", 560, 0, 67, , "MPC1")})
        Dim podnozje As New PageFooterBand With {.HeightF = 20}
        podnozje.Controls.Add(xrpt_kalo.Polje("rptInfo", 0, 0, 627))
        Bands.AddRange(New Band() {zaglavlje, naslovi, stavke, podnozje})
    End Sub

End Class
