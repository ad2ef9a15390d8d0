' Writes a PP-MI-PO return as an indented UTF-8 XML file in one call. The file holds a metadata
' block, then a header with the period, tax office, taxpayer and preparer. A body follows with one
' Podatak element per row of the given table, closed by the totals. The totals are written as the
' caller passes them; the rows are not summed here.
Imports System.IO
Imports System.Xml

''' <summary>
''' Writes the PP-MI-PO form (consumption tax per municipality) as the XML file that is sent to
''' e-Porezna: the metadata (the ePoreznaSheme enums give their fixed values), the period, the tax
''' office, the taxpayer and one row per municipality of the table DajPPPodatkeZa2015 returns.
''' </summary>
Public Class PPMIPO

    ''' <summary>
    ''' Form elements go in the form namespace; only the metadata children, Naslov through Tip, use
    ''' the base-types namespace.
    ''' </summary>
    Private Const NsObrazac As String = "http://e-porezna.porezna-uprava.hr/sheme/zahtjevi/ObrazacPPMIPO/v1-0"
    Private Const NsTemeljni As String = "http://e-porezna.porezna-uprava.hr/sheme/TemeljniTipovi/v2-1"

    ''' <summary>
    ''' podaci must have the columns SifraOpcinaGrad, OpcinaGrad, UkObjekata, osn, Stopa and izn, or
    ''' reading a row throws. The folder of putanja is created when missing.
    ''' </summary>
    Public Sub kreirajPPMIPO_XML(ByVal putanja As String, ByVal nadleznaPU As String, ByVal sastavio As String, ByVal datum As Date, _
                                 ByVal datumOd As Date, ByVal datumDo As Date, ByVal naziv As String, ByVal oib As String, _
                                 ByVal adresa As String, ByVal kucniBroj As String, ByVal mjesto As String, _
                                 ByVal podaci As DataTable, ByVal ukOsnovica As Decimal, ByVal ukIznos As Decimal, ByVal ukObjekata As Integer)
        Directory.CreateDirectory(Path.GetDirectoryName(putanja))
        ' UTF8Encoding(False) writes the file without a byte-order mark.
        Dim postavke As New XmlWriterSettings With {.Indent = True, .Encoding = New System.Text.UTF8Encoding(False)}
        Using w As XmlWriter = XmlWriter.Create(putanja, postavke)
            w.WriteStartElement("ObrazacPPMIPO", NsObrazac)
            w.WriteAttributeString("verzijaSheme", "1.0")
            w.WriteStartElement("Metapodaci", NsObrazac)
            w.WriteElementString("Naslov", NsTemeljni, "Prijava poreza na potrošnju")
            w.WriteElementString("Autor", NsTemeljni, sastavio)
            ' Datum carries date and time with a literal T, while the period dates below carry
            ' only the date.
            w.WriteElementString("Datum", NsTemeljni, datum.ToString("yyyy-MM-ddTHH:mm:ss"))
            w.WriteElementString("Format", NsTemeljni, "text/xml")
            w.WriteElementString("Jezik", NsTemeljni, "hr-HR")
            ' A new GUID on each call gives every generated file its own identifier.
            w.WriteElementString("Identifikator", NsTemeljni, Guid.NewGuid().ToString())
            w.WriteElementString("Tip", NsTemeljni, "Elektronički obrazac")
            w.WriteEndElement()
            w.WriteStartElement("Zaglavlje", NsObrazac)
            w.WriteStartElement("Razdoblje", NsObrazac)
            w.WriteElementString("DatumOd", NsObrazac, datumOd.ToString("yyyy-MM-dd"))
            w.WriteElementString("DatumDo", NsObrazac, datumDo.ToString("yyyy-MM-dd"))
            w.WriteEndElement()
            w.WriteElementString("PodrucniUred", NsObrazac, nadleznaPU)
            w.WriteStartElement("Obveznik", NsObrazac)
            w.WriteElementString("Naziv", NsObrazac, naziv)
            w.WriteElementString("OIB", NsObrazac, oib)
            w.WriteStartElement("Adresa", NsObrazac)
            w.WriteElementString("Mjesto", NsObrazac, mjesto)
            w.WriteElementString("Ulica", NsObrazac, adresa)
            w.WriteElementString("Broj", NsObrazac, kucniBroj)
            w.WriteEndElement()
            w.WriteEndElement()
            w.WriteStartElement("ObracunSastavio", NsObrazac)
            w.WriteElementString("Ime", NsObrazac, sastavio)
            w.WriteEndElement()
            w.WriteEndElement()
            w.WriteStartElement("Tijelo", NsObrazac)
            For Each red As DataRow In podaci.Rows
                w.WriteStartElement("Podatak", NsObrazac)
                ' Concatenating with "" turns a DBNull value into an empty string.
                w.WriteElementString("SifraOpcineGrada", NsObrazac, "" & red("SifraOpcinaGrad"))
                w.WriteElementString("OpcinaGrad", NsObrazac, "" & red("OpcinaGrad"))
                ' Val reads the leading number of the text and gives 0 for empty text, so "12"
                ' becomes 12 and DBNull becomes 0.
                w.WriteElementString("BrojObjekata", NsObrazac, CStr(Val("" & red("UkObjekata"))))
                ' Amounts are written with two decimals and a period separator whatever the
                ' current culture, so 1234.5 becomes "1234.50".
                w.WriteElementString("Osnovica", NsObrazac, CDec(Val("" & red("osn"))).ToString("0.00", Globalization.CultureInfo.InvariantCulture))
                w.WriteElementString("Stopa", NsObrazac, CStr(Val("" & red("Stopa"))))
                w.WriteElementString("Iznos", NsObrazac, CDec(Val("" & red("izn"))).ToString("0.00", Globalization.CultureInfo.InvariantCulture))
                w.WriteEndElement()
            Next
            ' The totals come from the parameters, so they match the body only if the caller
            ' computed them from the same rows.
            w.WriteElementString("UkupnoObjekata", NsObrazac, CStr(ukObjekata))
            w.WriteElementString("UkupnoOsnovica", NsObrazac, ukOsnovica.ToString("0.00", Globalization.CultureInfo.InvariantCulture))
            w.WriteElementString("UkupnoIznos", NsObrazac, ukIznos.ToString("0.00", Globalization.CultureInfo.InvariantCulture))
            w.WriteEndElement()
            ' This closes the root element; leaving the Using block disposes the writer, which
            ' flushes the document to the file.
            w.WriteEndElement()
        End Using
    End Sub
End Class
