Imports System.Data.SqlClient
Imports SmartOffice
Imports Xunit

''' <summary>
''' How the screens take input and show their data under Mono's Windows Forms: a number typed into
''' a number field is its Value when the screen reads it, and the grids' rows are high enough for
''' their cells' text.
''' </summary>
Public Class LayoutTests
    Implements IClassFixture(Of GlavniProzorFixture)

    Private ReadOnly mStart As GlavniProzorFixture

    Public Sub New(start As GlavniProzorFixture)
        mStart = start
        Threading.Thread.CurrentThread.CurrentCulture = start.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = start.KulturaSucelja
    End Sub

    Private Function Vrijednost(sql As String) As Object
        Using cn As New SqlConnection(mStart.Baza), cmd As New SqlCommand(sql, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Keys typed over the field's text as a user types them: posted to the field's window (as
    ''' SendKeys posts them to the active window's control) and taken through the message loop.
    ''' </summary>
    Private Shared Sub Utipkaj(polje As NumericUpDown, tipke As String)
        polje.Focus()
        polje.Select(0, polje.Text.Length)
        Dim privatni As Reflection.BindingFlags = Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic
        GetType(SendKeys).GetMethod("Parse", privatni).Invoke(Nothing, {tipke})
        Dim red As Collections.Queue = CType(GetType(SendKeys).GetField("keys", privatni).GetValue(Nothing), Collections.Queue)
        GetType(SendKeys).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("SendInput", privatni Or Reflection.BindingFlags.Public).Invoke(Nothing, {polje.Controls.OfType(Of TextBox)().Single().Handle, red})
        red.Clear()
        Ishod.Cekaj(Function() False, 200)
    End Sub

    ''' <summary>Pregledi > Prodaja > Konzumacija osoblja: a group's daily quantity typed and left with Tab.</summary>
    <Fact>
    Public Sub AQuantityTypedAndLeftWithTabIsTheSavedQuantity()
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_konzumcija_osoblja.PerformClick())
        Try
            Dim konzumacija As frm_konzumacija_personal = ishod.Forme.OfType(Of frm_konzumacija_personal)().Single()
            konzumacija.btn_add_grupa.PerformClick()
            konzumacija.txt_naziv_grupe.Text = "KUHINJA"
            Utipkaj(konzumacija.nud_kolicina_grupe, "3{TAB}")
            Dim spremanje As Ishod = Ishod.Prati(Sub() konzumacija.btn_ok_grupa.PerformClick(), 300, DialogResult.Yes)
            Assert.Empty(spremanje.Greske)
            Assert.Equal(3D, CDec(Vrijednost("SELECT kolicina FROM konzumacije_personal_grupe WHERE naziv_grupe = 'KUHINJA'")))
        Finally
            ishod.Zatvori()
        End Try
    End Sub

End Class
