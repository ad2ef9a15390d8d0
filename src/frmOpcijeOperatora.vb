' Edits which options an operator, identified by nudIDOper, holds in the OperateriOpcije table,
' using a checkable tree with three levels: root, group and option. Loading builds the tree from
' GrupeOpcija and OpcijeSOSP, then checks the options already stored for the operator and colours
' them red. Saving is allowed only when OvaBaza.IsGlavna is true and the user confirms. It deletes
' the operator's rows and inserts one row for each checked option node. The load, mark and save
' steps all find nodes by position, so each one queries groups by IDGrupe and options by IDOpcije
' in the same order the tree was built from.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmOpcijeOperatora

    ''' <summary>
    ''' poruka_radim is called with False before the work and with True after it, the same pairing
    ''' the reload and save steps use. DoEvents lets the form repaint before the queries run.
    ''' </summary>
    Private Sub frmOpcijeOperatora_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        poruka_radim(False, "", "")
        Application.DoEvents()

        UcitajOpcije()
        PostaviOpcijeOper()

        poruka_radim(True, "", "")
    End Sub
    ''' <summary>
    ''' The root "Opcije" sits at Nodes(0), group i at Nodes(0).Nodes(i), and option j of that group
    ''' directly below it. PostaviOpcijeOper and SnimiOpcije read this index layout back.
    ''' </summary>
    Private Sub UcitajOpcije()
        Dim dbOpcije As DataTable = SelectResult("Select * from OpcijeSOSP order by IDOpcije", Nothing, True)
        Dim dbGrupe As DataTable = SelectResult("Select * from GrupeOpcija order by IDGrupe", Nothing, True)
        Dim pom1 As Integer
        Try
            ' If there are no group rows, the old tree is neither cleared nor rebuilt.
            If dbGrupe.Rows.Count > 0 Then
                tvOpcije.BeginUpdate()
                tvOpcije.Nodes.Clear()
                tvOpcije.Nodes.Add("Opcije")

                For i As Integer = 0 To dbGrupe.Rows.Count - 1
                    Dim IDGrupe As Integer = dbGrupe.Rows(i).Item("IDGrupe")
                    Dim dbOpcije1 As DataTable = SelectResult("Select * from OpcijeSOSP where IDGrupeOpcija=" & IDGrupe & " order by IDOpcije", Nothing, True)
                    pom1 = dbOpcije1.Rows.Count
                    tvOpcije.Nodes(0).Nodes.Add(dbGrupe.Rows(i).Item("NazivGrupe"))
                    ' Group tags are offset by 1000, so group 3 gets tag 1003, while option nodes
                    ' carry the plain IDOpcije as their tag.
                    tvOpcije.Nodes(0).Nodes(i).Tag = IDGrupe + 1000
                    For j As Integer = 0 To pom1 - 1
                        tvOpcije.Nodes(0).Nodes(i).Nodes.Add(dbOpcije1.Rows(j).Item("NazivOpcijeOper"))
                        tvOpcije.Nodes(0).Nodes(i).Nodes(j).Tag = dbOpcije1.Rows(j).Item("IDOpcije")
                    Next
                Next
                tvOpcije.EndUpdate()
            End If
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(4717, "GREŠKA KOD UČITAVANJA OPCIJA!"), MLString.ml_string(4718, "OPCIJE OPERATERA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Only ever sets nodes to checked and never unchecks them, so it relies on UcitajOpcije having
    ''' just built fresh nodes. Because Checked is set in code, AfterCheck sees
    ''' TreeViewAction.Unknown and does not cascade.
    ''' </summary>
    Private Sub PostaviOpcijeOper()
        Try
            Dim dbOpcOper As DataTable = SelectResult(" Select * from OperateriOpcije where IDOper=" & nudIDOper.Value, Nothing, True)
            ' If the operator has no stored rows, nothing is marked and the tree stays all
            ' unchecked.
            If dbOpcOper.Rows.Count > 0 Then
                Dim dbOpcije As DataTable = SelectResult("Select * from OpcijeSOSP order by IDOpcije", Nothing, True)
                Dim dbGrupe As DataTable = SelectResult("Select * from GrupeOpcija order by IDGrupe", Nothing, True)
                If dbGrupe.Rows.Count > 0 Then
                    For i As Integer = 0 To dbGrupe.Rows.Count - 1
                        Dim IDGrupe As Integer = dbGrupe.Rows(i).Item("IDGrupe")
                        Dim dbOpcije1 As DataTable = SelectResult("Select * from OpcijeSOSP where IDGrupeOpcija=" & IDGrupe & " order by IDOpcije", Nothing, True)
                        Dim pom1 As Integer = dbOpcije1.Rows.Count
                        For j As Integer = 0 To pom1 - 1
                            ' A node is marked only if its tag equals the option ID at the same
                            ' position and a separate query finds that option stored for this
                            ' operator, which means one query runs per option.
                            If tvOpcije.Nodes(0).Nodes(i).Nodes(j).Tag = dbOpcije1.Rows(j).Item("IDOpcije") Then
                                Dim dbOpcijeOper As DataTable = SelectResult(" Select * from OperateriOpcije where IDOpcijeOper=" & dbOpcije1.Rows(j).Item("IDOpcije") & " and IDOper=" & nudIDOper.Value, Nothing, True)
                                If dbOpcijeOper.Rows.Count > 0 Then
                                    If dbOpcijeOper.Rows(0).Item("IDOpcijeOper") = tvOpcije.Nodes(0).Nodes(i).Nodes(j).Tag Then
                                        tvOpcije.Nodes(0).Nodes(i).Nodes(j).Checked = True
                                        tvOpcije.Nodes(0).Nodes(i).Nodes(j).ForeColor = Color.Red
                                    End If
                                End If
                            End If

                        Next
                    Next
                End If
            End If
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(4719, "GREŠKA KOD POSTAVLJANJA OPCIJA DJELATNIKA!"), MLString.ml_string(4720, "OPCIJE DJELATNIKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()

    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' On a database other than the main one, only a message is shown and nothing is deleted or
        ' written.
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
        Else
            SnimiOpcije()
        End If
    End Sub
    Private Sub SnimiOpcije()
        ' Answering No returns before the delete, so the table is left untouched.
        If XtraMessageBox.Show(MLString.ml_string(4721, "Jeste li sigurni da želite snimiti opcije za djelatnika ?"), MLString.ml_string(1680, "Opcije djelatnika"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        poruka_radim(False, "", "")
        Application.DoEvents()
        Dim xstring As String = ""
        Dim xcmd As New SqlClient.SqlCommand(xstring, myConnection)
        Try
            ' All of the operator's rows are deleted and the checked options are then inserted
            ' again. If the delete fails, a message is shown and nothing is inserted.
            xstring = " Delete from OperateriOpcije where IDOper=" & nudIDOper.Value
            xcmd.CommandText = xstring
            xcmd.ExecuteNonQuery()
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(4362, "GREŠKA PRI BRISANJU OPCIJA DJELATNIKA !"), MLString.ml_string(1611, "Djelatnici"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        Dim dbOpcije As DataTable = SelectResult("Select * from OpcijeSOSP order by IDOpcije", Nothing, True)
        Dim dbGrupe As DataTable = SelectResult("Select * from GrupeOpcija order by IDGrupe", Nothing, True)
        Dim pom1 As Integer
        Try
            If dbGrupe.Rows.Count > 0 Then
                For i As Integer = 0 To dbGrupe.Rows.Count - 1
                    Dim IDGrupe As Integer = dbGrupe.Rows(i).Item("IDGrupe")
                    Dim dbOpcije1 As DataTable = SelectResult("Select * from OpcijeSOSP where IDGrupeOpcija=" & IDGrupe & " order by IDOpcije", Nothing, True)
                    pom1 = dbOpcije1.Rows.Count
                    For j As Integer = 0 To pom1 - 1
                        ' Here nodes are matched to rows by option name rather than by tag. Only
                        ' third-level option nodes are saved; group and root check marks count
                        ' only through the child options they cascade to.
                        If tvOpcije.Nodes(0).Nodes(i).Nodes(j).Text = dbOpcije1.Rows(j).Item("NazivOpcijeOper") Then
                            If tvOpcije.Nodes(0).Nodes(i).Nodes(j).Checked Then
                                Snimi(tvOpcije.Nodes(0).Nodes(i).Nodes(j).Tag, nudIDOper.Value)
                            End If
                        End If
                    Next
                Next
            End If
            poruka_radim(True, "", "")
            Poruka(MLString.ml_string(4722, "OPCIJE OPERATORA SNIMLJENE"))
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(4363, "Greška kod upisivanja opcija operatera u bazu!"), MLString.ml_string(4364, "Opcije operatera"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The parameters come in the order option, then operator, while the INSERT lists the operator
    ''' first, so Snimi(12, 5) produces VALUES ( 5,12 ).
    ''' </summary>
    Private Sub Snimi(ByVal IDOpcije As Long, ByVal IDOper As Long)
        Dim xstring As String = ""
        Dim xcmd As New SqlClient.SqlCommand(xstring, myConnection)
        Try
            xstring = " INSERT INTO OperateriOpcije " & _
                 "(IDOper, IDOpcijeOper) " & _
                 " VALUES ( " & IDOper & "," & IDOpcije & " )"
            xcmd.CommandText = xstring
            ' A failed insert is passed on to the caller, which shows the one error message and
            ' stops the loop before the final saved message.
            xcmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The recursion sets every descendant at any depth. Each Checked change it makes raises
    ''' AfterCheck with Action Unknown, which the handler skips, so this recursion alone does the
    ''' descent.
    ''' </summary>
    Private Sub CheckAllChildNodes(ByVal treeNode As TreeNode, ByVal nodeChecked As Boolean)
        Dim node As TreeNode
        For Each node In treeNode.Nodes
            node.Checked = nodeChecked
            If node.Nodes.Count > 0 Then
                CheckAllChildNodes(node, nodeChecked)
            End If
        Next node
    End Sub

    Private Sub tvOpcije_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvOpcije.AfterCheck
        ' Only check changes made by the user cascade, which keeps the handler from running again
        ' for each child node that is set in code.
        If e.Action <> TreeViewAction.Unknown Then
            If e.Node.Nodes.Count > 0 Then
                CheckAllChildNodes(e.Node, e.Node.Checked)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selecting a node flips its check mark. Because the flip is done in code, AfterCheck does not
    ''' pass it on to the node's children.
    ''' </summary>
    Private Sub tvOpcije_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvOpcije.AfterSelect
        If Not tvOpcije.SelectedNode.Checked Then
            tvOpcije.SelectedNode.Checked = True
        ElseIf tvOpcije.SelectedNode.Checked Then
            tvOpcije.SelectedNode.Checked = False
        End If
    End Sub

    Private Sub btnPrikaziSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaziSve.Click
        tvOpcije.ExpandAll()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the database and reapplies the stored options. The new nodes start
    ''' collapsed, and any check changes not yet saved are dropped.
    ''' </summary>
    Private Sub btnSkupiSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkupiSve.Click
        poruka_radim(False, "", "")
        Application.DoEvents()

        UcitajOpcije()
        PostaviOpcijeOper()

        poruka_radim(True, "", "")
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Active is a shared property, so the localizer assigned here applies beyond this form.
        Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
