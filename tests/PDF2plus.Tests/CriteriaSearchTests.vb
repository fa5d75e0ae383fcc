Imports System.Reflection

''' <summary>
''' The criteria search: frmMenu opens frmOptions on a tab, each criterion is counted into the list,
''' OK runs the list into NewTableDef. Cards 600-603 carry the index rows the searches read, in the
''' form the searches build: names as NameMake sorts them, elements as "Zn" or "O ".
''' </summary>
<Collection("App")>
Public Class CriteriaSearchTests
    Implements IDisposable
    ''' <summary>
    ''' pMaxRecord is widened in New and put back from this in Dispose.
    ''' </summary>
    Private ReadOnly keepMax As Integer = pMaxRecord
    ''' <summary>
    ''' Default instances, so the frmOptions that frmMenu's buttons open is the same one these tests
    ''' drive.
    ''' </summary>
    Private ReadOnly f As PDF2plus.frmOptions = PDF2plus.My.MyProject.Forms.frmOptions
    Private ReadOnly menu As PDF2plus.frmMenu = PDF2plus.My.MyProject.Forms.frmMenu

    Public Sub New()
        ' Per card: chemical name, the name-index key in its sorted word form, and two element
        ' symbols, a one-letter symbol padded to two characters.
        Dim cards = {({"Zinc Oxide", "OXIDEZINC", "Zn", "O "}), ({"Aluminium Oxide", "ALUMINIUMOXIDE", "Al", "O "}),
                     ({"Zinc Sulfide", "SULFIDEZINC", "Zn", "S "}), ({"Zinc Oxide Hydrate", "OXIDEZINCHYDRATE", "Zn", "O "})}
        For k As Integer = 0 To 3
            ' Cards 600-603 get PDF numbers 000060001-000060004, which the asserted hit lists use.
            AppFixture.AddCard(600 + k, "00006000" & (k + 1), cards(k)(0), "", "H", "*", {2.476}, {100})
            AppFixture.Sql(pCn, "INSERT INTO PDFS03 (RN, IC) VALUES (?, ?)", 600 + k, cards(k)(1))
            AppFixture.Sql(pCn, "INSERT INTO PDFS06 (RN, CE) VALUES (?, ?), (?, ?)", 600 + k, cards(k)(2), 600 + k, cards(k)(3))
        Next
        ' Only card 600 has a strong line (2.476) and a year, only card 602 has space group 2, and
        ' PDFS22 gives groups 1 to 3 their symbols and systems.
        AppFixture.Sql(pCn, "INSERT INTO PDFS07 (RN, FN, [IS]) VALUES (?, ?, ?)", 600, 2.476, 1)
        AppFixture.Sql(pCn, "INSERT INTO PDFS14 (RN, JY) VALUES (?, ?)", 600, 1990)
        AppFixture.Sql(pCn, "INSERT INTO PDFS21 (RN, SG) VALUES (?, ?)", 602, 2)
        AppFixture.Sql(pCn, "INSERT INTO PDFS22 VALUES (?, ?, ?), (?, ?, ?), (?, ?, ?)", 1, "P1", "Triclinic", 2, "P-1", "Triclinic", 3, "P2", "Monoclinic")
        ' Raised so that RNs 600-699 fall inside the range the searches index.
        pMaxRecord = 699
        menu.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Copied with ToList since closing a form changes OpenForms while it is walked.
        For Each fm As Form In Application.OpenForms.Cast(Of Form).ToList
            fm.Close()
        Next
        PDF2plus.My.MyProject.Forms.frmMain.MainTimer0.Enabled = False
        pMaxRecord = keepMax
        mySrchBool = 0
        AppFixture.Sql(pCn, "DELETE FROM PDFS22 WHERE SGNUMBER IN (?, ?, ?)", 1, 2, 3)
        AppFixture.RemoveCards(600, 699, "00006")
    End Sub

    Private Sub Click(ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        ' Runs a private event handler by name through reflection, with no sender and empty args
        ' unless args are given.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, If(e, EventArgs.Empty)})
    End Sub

    Private Sub OnTab(ByVal tab As Integer)
        ' The tab's click handler is run by hand once the index is set.
        f.tabSearch.SelectedIndex = tab
        Click("tabSearch_Click")
    End Sub

    ''' <summary>Runs the whole list (OK), answers No to go on, and gives the cards found.</summary>
    Private Function RunAll() As String()
        ' Answer runs OK and gives back the messages it showed, answered No; these lead the
        ' returned list, followed by the PDF of each NewTableDef row in RN order.
        Dim seen = Answer(Sub() Click("cmdSrchOK_Click"), DialogResult.No)
        Dim cmd As Object = pCn.CreateCommand()
        cmd.CommandText = "SELECT PDF FROM NewTableDef ORDER BY RN"
        Dim rd As Object = cmd.ExecuteReader, l As New List(Of String)(seen)
        Do While rd.Read
            l.Add(rd(0))
        Loop
        rd.Close()
        Return l.ToArray
    End Function

    <Fact>
    Public Sub NameAndElementGiveTheCardsHavingBoth()
        ' The menu button opens frmOptions on the name tab, index 1.
        menu.cmdMenu04.PerformClick()
        Assert.Equal(1, f.tabSearch.SelectedIndex)
        f.txtCName.Text = "*Oxide*"
        Click("cmdNameOK_Click")
        OnTab(2)
        f.txtElements.Text = "Zn"
        Click("cmdElementsOK_Click")
        ' Names matching *Oxide* are cards 600, 601 and 603, and those with Zn are 600, 602 and
        ' 603; the AND leaves 600 and 603.
        Assert.Equal({"Total counts of hit results = 2. Continue to process?", "000060001", "000060004"}, RunAll())
        ' The hit count is also left in pbNoData and on the progress form.
        Assert.Equal(2, pbNoData)
        Assert.Equal("2", PDF2plus.My.MyProject.Forms.frmPbarOpt.txtPbar0.Text)
        ' Once the element matches nothing, the AND leaves nothing.
        AppFixture.Sql(pCn, "DELETE FROM PDFS06 WHERE CE = ?", "Zn")
        Assert.Equal({"No hit result, Try again."}, RunAll())
    End Sub

    <Fact>
    Public Sub ElementPickedInTheTableComesWithItsOperatorAndOrJoinsToo()
        menu.cmdMenu04.PerformClick()
        f.txtCName.Text = "*Oxide*"
        Click("cmdNameOK_Click")
        OnTab(2)
        ' frmElement is shown modally by cmdElementsDlg_Click, so a timer polls for it and works
        ' it from inside the dialog's loop.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim el = Application.OpenForms.OfType(Of PDF2plus.frmElement).FirstOrDefault
                               If el Is Nothing Then Exit Sub
                               t.Stop()
                               ' These clicks leave gElement as "Not Zn" and close the dialog with
                               ' that choice.
                               el.optElementBool2.Checked = True
                               el.cmdE030.PerformClick()
                               el.cmdElement1.PerformClick()
                           End Sub
        t.Start()
        Click("cmdElementsDlg_Click")
        Assert.Equal("Not Zn", gElement)
        ' Item 0 is the name criterion, item 1 the element.
        Assert.StartsWith("(CE) Zn ", f.lstSrch.Items(1))
        ' *Oxide* AND NOT Zn leaves card 601 alone.
        Assert.Equal({"Total counts of hit results = 1. Continue to process?", "000060002"}, RunAll())
        f.lstSrch.SelectedIndex = 0
        ' Switching item 0's join to OR widens the hit to four cards; the five entries include the
        ' count message.
        f.PopupMenu_Click(f.ORToolStripMenuItem1, EventArgs.Empty)
        Assert.Equal(5, RunAll().Length)
        Assert.Equal(4, pbNoData)
    End Sub

    <Fact>
    Public Sub NoHitIsRefused()
        menu.cmdMenu05.PerformClick()
        f.txtElements.Text = "Xe"
        ' An element with no cards gives the message and adds nothing to the list.
        Assert.Equal({"No hit result, Try again."}, Answer(Sub() Click("cmdElementsOK_Click")).ToArray)
        Assert.Equal(0, f.lstSrch.Items.Count)
        OnTab(1)
        f.txtCName.Text = "*Oxide*"
        Click("cmdNameOK_Click")
        OnTab(7)
        ' The label follows the number through PDFS22, which gives P-1 for group 2.
        f.udnSG.Value = 2
        Assert.Equal("P-1", f.txtSGlabel.Text)
        ' Enter on the number adds the space-group criterion with no message.
        Assert.Empty(Answer(Sub() Click("udnSG_KeyDown", New KeyEventArgs(Keys.Enter))))
        Assert.StartsWith("(SG) 2 ", f.lstSrch.Items(1))
        ' Only card 602 has group 2 and it is not an oxide, so the AND is empty and pbNoData stays
        ' 0.
        Assert.Equal({"No hit result, Try again."}, RunAll())
        Assert.Equal(0, pbNoData)
    End Sub

    <Fact>
    Public Sub TypingNarrowsTheLookupGridsToEveryMatchingRowWithItsCount()
        menu.cmdMenu04.PerformClick()
        ' Typing alone narrows the grid; no button is pressed.
        f.txtCName.Text = "O"
        Assert.Equal({"OXIDEZINC", "OXIDEZINCHYDRATE", "SULFIDEZINC"}, Shown(f.dgvCName))
        Assert.Equal("3", f.lblCNTC.Text)
        ' Formula rows exist only for this test; OnTab(8) opens the formula lookup.
        AppFixture.Sql(pCn, "INSERT INTO PDFS23 (RN, FL) VALUES (?, ?), (?, ?), (?, ?)", 600, "Zn O", 601, "Al2 O3", 602, "Zn S")
        OnTab(8)
        f.txtCFormula.Text = "Zn P"
        Assert.Equal({"Zn S"}, Shown(f.dgvCFormula))
        Assert.Equal("1", f.lblCNTF.Text)
    End Sub

    ''' <summary>The values a lookup grid shows in full rows, sorted.</summary>
    Private Function Shown(ByVal g As DataGridView) As String()
        ' Rows the narrowing hides no longer have the template height, so only full-height rows of
        ' a visible grid count; column 1 holds the index value.
        Return g.Rows.Cast(Of DataGridViewRow).Where(Function(r) g.Visible And r.Height = g.RowTemplate.Height).Select(Function(r) CStr(r.Cells(1).Value)).OrderBy(Function(v) v).ToArray
    End Function

    <Fact>
    Public Sub SymbolTypedInLowerCaseFindsItsCards()
        For k As Integer = 4 To 5
            ' Cards 604 and 605 are the only ones with Ti, numbered 000060005 and 000060006.
            AppFixture.AddCard(600 + k, "00006000" & (k + 1), "Titanium Oxide", "", "T", "*", {3.52}, {100})
            AppFixture.Sql(pCn, "INSERT INTO PDFS06 (RN, CE) VALUES (?, ?)", 600 + k, "Ti")
        Next
        menu.cmdMenu05.PerformClick()
        f.txtElements.Text = "ti"
        ' The lower-case symbol is taken with no message and still finds the Ti cards.
        Assert.Empty(Answer(Sub() Click("cmdElementsOK_Click")))
        Assert.Equal({"Total counts of hit results = 2. Continue to process?", "000060005", "000060006"}, RunAll())
    End Sub

    <Fact>
    Public Sub TwoThetaIsSearchedAsDAtTheChosenWavelength()
        ' optSpacings1 with cmbSpacing index 5 takes the bounds as 2θ at a chosen wavelength.
        menu.cmdMenu06.PerformClick()
        f.optSpacings1.Checked = True
        f.cmbSpacing.SelectedIndex = 5
        f.txtNumericFrom.Text = "16.4"
        f.txtNumericTo.Text = "16.5"
        Assert.Empty(Answer(Sub() Click("cmdNumericOk_Click")))
        ' Each bound becomes d = λ/(2 sin θ); these results fit λ near 0.7093, and 16.5 gives
        ' 2.47155. The larger angle gives the smaller d, so the bounds swap, as the label's
        ' 16.5-16.4 shows, and card 600's 2.476 lies inside.
        Assert.Equal({"2.47155", "2.48652"}, {f.txtNumericFrom.Text, f.txtNumericTo.Text})
        Assert.StartsWith("(IS) 2.47155-2.48652(2theta:16.5-16.4) ", f.lstSrch.Items(0))
    End Sub
End Class
