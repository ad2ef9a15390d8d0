Imports DevExpress.XtraReports.UI

''' <summary>
''' Obračun kala as IspisDokumenta prints it through dx_ispis("xrpt_kalo"): the shrinkage lines it
''' hands over (idartikla, naziv, NazivKala, utrosak, postotak, kalo, nc, iznos) under the company,
''' the report's name and the MT, the note at the end. The captions are the controls dx_ispis fills
''' by name.
''' </summary>
Public Class xrpt_kalo
    Inherits XtraReport

    Public Sub New()
        Name = "xrpt_kalo"
        Dim zaglavlje As New ReportHeaderBand With {.HeightF = 80}
        zaglavlje.Controls.AddRange(New XRControl() {Polje("NazivKorisnika", 0, 0, 400), Polje("AdresaKorisnika", 0, 18, 400),
                                     Polje("NazivReporta", 0, 40, 627), Polje("mMT", 0, 60, 100), Polje("MT", 100, 60, 400)})
        Dim naslovi As New PageHeaderBand With {.HeightF = 20}
        naslovi.Controls.AddRange(New XRControl() {Polje("lbl_sifra", 0, 0, 50, "ID"), Polje("lbl_naziv_artikla", 50, 0, 160), Polje("lbl_vrsta_kala", 210, 0, 140, "Vrsta kala"),
                                   Polje("lbl_utrosak_u_periodu", 350, 0, 60), Polje("lbl_kalo_posto", 410, 0, 50), Polje("lbl_kalo", 460, 0, 50),
                                   Polje("lbl_nc", 510, 0, 55), Polje("lbl_iznos", 565, 0, 62)})
        Dim stavke As New DetailBand With {.HeightF = 18}
        stavke.Controls.AddRange(New XRControl() {Polje("idartikla", 0, 0, 50, , "idartikla"), Polje("naziv", 50, 0, 160, , "naziv"), Polje("NazivKala", 210, 0, 140, , "NazivKala"),
                                  Polje("utrosak", 350, 0, 60, , "utrosak"), Polje("postotak", 410, 0, 50, , "postotak"), Polje("kalo", 460, 0, 50, , "kalo"),
                                  Polje("nc", 510, 0, 55, , "nc"), Polje("iznos", 565, 0, 62, , "iznos")})
        Dim kraj As New ReportFooterBand With {.HeightF = 40}
        kraj.Controls.AddRange(New XRControl() {Polje("lbl_napomena", 0, 10, 100), Polje("_napomena", 100, 10, 527)})
        Dim podnozje As New PageFooterBand With {.HeightF = 20}
        podnozje.Controls.Add(Polje("rptInfo", 0, 0, 627))
        Bands.AddRange(New Band() {zaglavlje, naslovi, stavke, kraj, podnozje})
    End Sub

    ''' <summary>A text box of one line; with a column, it shows that column of each line.</summary>
    Friend Shared Function Polje(ime As String, x As Single, y As Single, sirina As Single, Optional tekst As String = "", Optional stupac As String = "") As XRLabel
        Dim oznaka As New XRLabel With {.Name = ime, .Text = tekst, .LocationFloat = New DevExpress.Utils.PointFloat(x, y), .SizeF = New SizeF(sirina, 18), .Font = New Font("Arial", 8.25F)}
        If stupac <> "" Then oznaka.DataBindings.Add(New XRBinding("Text", Nothing, stupac))
        Return oznaka
    End Function

End Class
