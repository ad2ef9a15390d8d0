''' <summary>
''' Links a supplier article of a B2B document to an article of ours (Artikli_DobavljaciMAP). It is
''' the same dialog as frmPristigliPodaciVI_map, with the same fields (mPartner, mNaziv,
''' mIDPartnerMAP, mSifra, mJMJ, mUdioP, mRobaID) and DialogResult.Yes once the link is saved.
''' </summary>
Public Class frm_b2b_map
    Inherits frmPristigliPodaciVI_map

End Class
