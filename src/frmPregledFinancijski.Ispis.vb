Partial Public Class frmPregledFinancijski
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prints the overview shown: the report of Ispis_old with the payments FinPregled put in the
    ''' grid (FinPregled keeps that table in a local of the same name, so the form's mTable is
    ''' taken from the grid here) and the three tables it keeps in mTable1 to mTable3.
    ''' </summary>
    Private Sub Ispis()
        mTable = TryCast(dgvFinPregled.DataSource, DataTable)
        Ispis_old()
    End Sub

End Class
