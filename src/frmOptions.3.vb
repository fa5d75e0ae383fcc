' Builds a multi-tab search-options form over the Jet database WinPDF2.mdb in the program folder.
' Load fills the control arrays, attaches one shared change handler per group, fills fixed pick
' lists and the history list, and reads the JY range and SGname group ranges from the database.
' Switching tabs recolors the matching menu button and calls Sub_Clear, which resets only the
' controls of the selected tab. The name and formula lookup grids are filled lazily from DISTINCT
' queries into the cached myBDS BindingSources, and they stay hidden until typed text filters them
' to at least one row. The loaders and the name filter share myNo, mySQL and myVAL. Closing a grid
' unbinds it, and the next keystroke rebinds it from the cache without querying again.
Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of steps matters here: the control arrays must be filled before handlers are
    ''' attached and before Sub_Clear and OptSGroup_CheckedChanged index into them, and every query
    ''' needs myconn, which is opened at the top and closed only at the end.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim iX As Short
        '''
        Dim sDBNME As String = Application.StartupPath & "\WinPDF2.mdb"
        Dim myconn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + sDBNME)   '' 宣作連結
        Dim mycmd As New OleDb.OleDbCommand
        Dim myrder As OleDb.OleDbDataReader
        Dim dtab As System.Data.DataTable = New DataTable
        Dim iCNTD As Integer
        Dim sSGN2, sStr As String
        Dim ds As DataSet = New DataSet
        '''
        iCNTD = 0
        '''
        myconn.Open()       '' 開啟資料庫
        mycmd.Connection = myconn
        ' The command used for every query below comes from CreateCommand and is already bound to
        ' myconn; the one created by New is replaced here.
        mycmd = myconn.CreateCommand()  '' 建立指令
        '''
        myConSTR = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath & "\WinPDF2.mdb"
        ' The grid loaders later call myCon.CreateCommand but point each command at a new
        ' connection built from myConSTR, which names the same database.
        myCon.Close()
        myCon.Dispose()
        '''
        With Me.dgvCName
            .ReadOnly = True
            .MultiSelect = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
        End With
        With Me.dgvCFormula
            .ReadOnly = True
            .MultiSelect = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
        End With
        '''
        sub_SetDTBLToDGrid_Close()
        With Me
            .Width = 467
            .Height = 430
        End With
        Owner = frmMain
        '''---  ___/
        ReDim p_fraTab(pcFraTabMax)
        ReDim myChkSubFile(5)
        ReDim myOptComment(2)
        ReDim myOptCrystal0(6) : ReDim myOptCrystal1(4)
        ReDim myOptElements(2)
        ReDim myOptName(3)
        ReDim myOptNumeric(5)
        ReDim myOptRef(2)
        ReDim myOptSGroup(6)
        ReDim myOptSpacings(1)
        ReDim myOptSrchBool(2)
        '''
        p_fraTab(0) = Me.fraTab0
        p_fraTab(1) = Me.fraTab1
        p_fraTab(2) = Me.fraTab2
        p_fraTab(3) = Me.fraTab3
        p_fraTab(4) = Me.fraTab4
        p_fraTab(5) = Me.fraTab5
        p_fraTab(6) = Me.fraTab6
        p_fraTab(7) = Me.fraTab7
        p_fraTab(8) = Me.fraTab8
        '''
        myChkSubFile(0) = Me.chkSubFile0
        myChkSubFile(1) = Me.chkSubFile1
        myChkSubFile(2) = Me.chkSubFile2
        myChkSubFile(3) = Me.chkSubFile3
        myChkSubFile(4) = Me.chkSubFile4
        myChkSubFile(5) = Me.chkSubFile5
        '''
        myOptComment(0) = Me.optComment0
        myOptComment(1) = Me.optComment1
        myOptComment(2) = Me.optComment2
        '''
        myOptCrystal0(0) = Me.optCrystal00
        myOptCrystal0(1) = Me.optCrystal01
        myOptCrystal0(2) = Me.optCrystal02
        myOptCrystal0(3) = Me.optCrystal03
        myOptCrystal0(4) = Me.optCrystal04
        myOptCrystal0(5) = Me.optCrystal05
        myOptCrystal0(6) = Me.optCrystal06
        '''
        myOptCrystal1(0) = Me.optCrystal10
        myOptCrystal1(1) = Me.optCrystal11
        myOptCrystal1(2) = Me.optCrystal12
        myOptCrystal1(3) = Me.optCrystal13
        myOptCrystal1(4) = Me.optCrystal14
        '''
        myOptElements(0) = Me.optElements0
        myOptElements(1) = Me.optElements1
        myOptElements(2) = Me.optElements2
        '''
        myOptName(0) = Me.optName0
        myOptName(1) = Me.optName1
        myOptName(2) = Me.optName2
        myOptName(3) = Me.optName3
        '''
        myOptNumeric(0) = Me.optNumeric0
        myOptNumeric(1) = Me.optNumeric1
        myOptNumeric(2) = Me.optNumeric2
        myOptNumeric(3) = Me.optNumeric3
        myOptNumeric(4) = Me.optNumeric4
        myOptNumeric(5) = Me.optNumeric5
        '''
        myOptRef(0) = Me.optRef0
        myOptRef(1) = Me.optRef1
        myOptRef(2) = Me.optRef2
        '''
        myOptSGroup(0) = Me.optSGroup0
        myOptSGroup(1) = Me.optSGroup1
        myOptSGroup(2) = Me.optSGroup2
        myOptSGroup(3) = Me.optSGroup3
        myOptSGroup(4) = Me.optSGroup4
        myOptSGroup(5) = Me.optSGroup5
        myOptSGroup(6) = Me.optSGroup6
        '''
        myOptSpacings(0) = Me.optSpacings0
        myOptSpacings(1) = Me.optSpacings1
        '''
        myOptSrchBool(0) = Me.optSrchBool0
        myOptSrchBool(1) = Me.optSrchBool1
        myOptSrchBool(2) = Me.optSrchBool2

        '''
        For iX = 0 To myChkSubFile.Length - 1
            If myChkSubFile(iX) IsNot Nothing Then
                AddHandler myChkSubFile(iX).CheckStateChanged, AddressOf ChkSubFile_CheckStateChanged
            End If
        Next
        For iX = 0 To myOptComment.Length - 1
            If myOptComment(iX) IsNot Nothing Then
                AddHandler myOptComment(iX).CheckedChanged, AddressOf OptComment_CheckedChanged
            End If
        Next
        For iX = 0 To myOptElements.Length - 1
            If myOptElements(iX) IsNot Nothing Then
                AddHandler myOptElements(iX).CheckedChanged, AddressOf OptElements_CheckedChanged
            End If
        Next
        For iX = 0 To myOptName.Length - 1
            If myOptName(iX) IsNot Nothing Then
                AddHandler myOptName(iX).CheckedChanged, AddressOf OptName_CheckedChanged
            End If
        Next
        AddHandler txtCName.TextChanged, AddressOf Me.txtCName_TextChanged
        AddHandler txtCFormula.TextChanged, AddressOf Me.txtCFormula_TextChanged

        For iX = 0 To myOptNumeric.Length - 1
            If myOptNumeric(iX) IsNot Nothing Then
                AddHandler myOptNumeric(iX).CheckedChanged, AddressOf OptNumeric_CheckedChanged
            End If
        Next
        For iX = 0 To myOptRef.Length - 1
            If myOptRef(iX) IsNot Nothing Then
                AddHandler myOptRef(iX).CheckedChanged, AddressOf OptRef_CheckedChanged
            End If
        Next
        For iX = 0 To myOptSGroup.Length - 1
            If myOptSGroup(iX) IsNot Nothing Then
                AddHandler myOptSGroup(iX).CheckedChanged, AddressOf OptSGroup_CheckedChanged
            End If
        Next
        ' Fixed to 0 To 1, which matches the upper bound given to myOptSpacings.
        For iX = 0 To 1
            If myOptSpacings(iX) IsNot Nothing Then
                AddHandler myOptSpacings(iX).CheckedChanged, AddressOf OptSpacings_CheckedChanged
            End If
        Next

        ''' At Begining   History List  3/2 => 7/9
        For iX = 1 To gQno
            ' Each history entry becomes one aligned row: QCod in parentheses, QStr padded with
            ' spaces to myQStrMax characters, the hit count right-aligned in six places, then
            ' three spaces and QBol. For example, with myQStrMax 10, QCod "N", QStr "abc", QHit 12
            ' and QBol "A", the row is "(N) abc", seven spaces, "    12", three spaces, "A".
            sStr = "(" & New String(gQList(iX).QCod) & ") " & New String(gQList(iX).QStr) _
                & Space(myQStrMax - Len(New String(gQList(iX).QStr))) & CType(gQList(iX).QHit, String).PadLeft(6) _
                & "   " & New String(gQList(iX).QBol)
            lstSrch.Items.Add(sStr)
        Next iX
        '''
        ''' ----  Zone Of SubFile   6/15
        '''
        wLstIdx = 6
        myChkSubFile(0).Text = "ALL"
        myChkSubFile(1).Text = "Pure ICDD"
        myChkSubFile(2).Text = "ICSD"
        myChkSubFile(3).Text = "NIST"
        myChkSubFile(4).Text = "Crystal Data"
        ' Slot 5 is labelled and shown only when p_Product_Name is PLU or MIN; for any other value
        ' it is hidden.
        Select Case p_Product_Name
            Case "PLU", "MIN"
                myChkSubFile(5).Text = "MPDS"
                If Not myChkSubFile(5).Visible Then
                    myChkSubFile(5).Visible = True
                End If
            Case Else
                myChkSubFile(5).Visible = False
        End Select
        '''
        lstSubFile.Items.Add("Inorganic")
        lstSubFile.Items.Add("Organic")
        lstSubFile.Items.Add("Deleted")
        lstSubFile.Items.Add("Mineral")
        lstSubFile.Items.Add("Metal/Alloy")
        lstSubFile.Items.Add("Excipients and Related Materials")
        lstSubFile.Items.Add("Battery subfile")
        lstSubFile.Items.Add("CSD")
        lstSubFile.Items.Add("Cement and Hydration Product")
        lstSubFile.Items.Add("Ceramic(all)")
        lstSubFile.Items.Add("Intercalate")
        lstSubFile.Items.Add("Corrosion")
        lstSubFile.Items.Add("Common Phase")
        lstSubFile.Items.Add("Educational pattern")
        lstSubFile.Items.Add("Explosive")
        lstSubFile.Items.Add("Forensic")
        lstSubFile.Items.Add("Ionic Conductor")
        lstSubFile.Items.Add("NBS pattern")
        lstSubFile.Items.Add("Pharmaceutical and Related Materials")
        lstSubFile.Items.Add("Pigment/Dye")
        lstSubFile.Items.Add("Polymer")
        lstSubFile.Items.Add("Superconducting Material")
        lstSubFile.Items.Add("Microporous and Mesoporous Materials")
        lstSubFile.Items.Add("Giant Magneto Resistance")
        lstSubFile.Items.Add("Compound Present in Merk index")
        lstSubFile.Items.Add("Alkaloids")
        lstSubFile.Items.Add("Amino Acids, Peptides & Complexes")
        lstSubFile.Items.Add("Carbohydrate")
        lstSubFile.Items.Add("Nucleosides & Nucleotides")
        lstSubFile.Items.Add("Porphyrins")
        lstSubFile.Items.Add("Steroids")
        lstSubFile.Items.Add("Terpenes")
        lstSubFile.Items.Add("Thermoelectric Material")
        lstSubFile.Items.Add("Modulated Structure")
        lstSubFile.Items.Add("Hydrogen Storage Materials")
        lstSubFile.Items.Add("Material with Bioactivity")
        lstSubFile.Items.Add("Bioceramic Material")
        lstSubFile.Items.Add("Ferroelectric Material")
        lstSubFile.Items.Add("Microwave Material")
        lstSubFile.Items.Add("Perovskite")
        lstSubFile.Items.Add("Semiconductor")
        lstSubFile.Items.Add("Conventional Superconductor")
        lstSubFile.Items.Add("Superconductor Related Material")
        lstSubFile.Items.Add("Superconductor Reaction Material")
        lstSubFile.Items.Add("High Tc Superconductor")
        lstSubFile.Items.Add("Mineral(natural)")
        lstSubFile.Items.Add("Gem(Mineral Related)")
        lstSubFile.Items.Add("Natural(Mineral Related)")
        lstSubFile.Items.Add("Synthetic(Mineral Related)")
        lstSubFile.Items.Add("Clathrates")
        lstSubFile.Items.Add("Metal-Organic Framework")
        lstSubFile.Items.Add("Zeolite")
        lstSubFile.Items.Add("Narcotic")
        lstSubFile.Items.Add("Psychotropic")
        lstSubFile.Items.Add("Depressant")
        lstSubFile.Items.Add("Pesticide & Antimicrobial")
        lstSubFile.Items.Add("Stimulant")
        lstSubFile.Items.Add("Clay")
        lstSubFile.Items.Add("Metal-Organic Phase")
        ' Each item's position is its index, which Sub_Clear walks with SetItemChecked; no item
        ' starts selected.
        lstSubFile.SelectedIndex = -1

        '''    Comment
        cmbComment.Items.Add("Colorless")
        cmbComment.Items.Add("White")
        cmbComment.Items.Add("Gray")
        cmbComment.Items.Add("Black")
        cmbComment.Items.Add("Red")
        cmbComment.Items.Add("Pink")
        cmbComment.Items.Add("Orange")
        cmbComment.Items.Add("Yellow")
        cmbComment.Items.Add("Brown")
        cmbComment.Items.Add("Green")
        cmbComment.Items.Add("Blue")
        cmbComment.Items.Add("Violet")
        ' No color starts selected; Sub_Clear later sets the text to Colorless when the comment
        ' tab is reset.
        cmbComment.SelectedIndex = -1
        '''    SPACING
        cmbSpacing.Items.Add("1.54056__Cu Ka1")
        cmbSpacing.Items.Add("1.54184__Cu Ka")
        cmbSpacing.Items.Add("2.28970__Cr Ka1")
        cmbSpacing.Items.Add("1.93604__Fe Ka1")
        cmbSpacing.Items.Add("1.78897__Co Ka1")
        cmbSpacing.Items.Add("0.70930__Mo Ka1")
        cmbSpacing.Items.Add("0.55941__Ag Ka1")
        '''
        cmbSpacing.SelectedIndex = 0
        ' Each spacing item is a wavelength, two underscores, then its label, and the first is
        ' preselected. The two spacing options mirror gUdsp2th: 0 checks the first, 1 the second,
        ' and any other value leaves both unchecked.
        myOptSpacings(0).Checked = IIf(gUdsp2th = 0, True, False)
        myOptSpacings(1).Checked = IIf(gUdsp2th = 1, True, False)
        '''---
        mycmd.CommandText = "SELECT MIN(JY) AS wMIN ,MAX(JY) AS wMAX FROM PDFS14"
        ' Minimum is set before the From value and Maximum before the To value, so each value
        ' assigned already lies inside its control's range.
        myrder = mycmd.ExecuteReader                        '' 讀取資料集
        If myrder.HasRows = True Then
            myrder.Read()
            udnFrom.Minimum = myrder("wMIN")
            udnTo.Minimum = myrder("wMIN")
            udnFrom.Value = myrder("wMIN")
            udnFrom.Maximum = myrder("wMAX")
            udnTo.Maximum = myrder("wMAX")
            udnTo.Value = myrder("wMAX")
        End If
        myrder.Close()
        mycmd.CommandText = "SELECT Count(*) FROM PDFS22;"
        ' The row count of PDFS22 becomes the upper bound of the last group built below.
        iCNTD = mycmd.ExecuteScalar
        '''
        iX = 0
        sSGN2 = ""
        ' Splits PDFS22 into consecutive runs of equal SGname. The query has no ORDER BY, so this
        ' relies on rows arriving grouped by name; a name that reappears after another starts a
        ' new group. wSGfrom(k) takes the first SGnumber of group k, and when group k starts,
        ' group k-1 ends one below it. Example: starts at 1 and 3 give wSGto(0) = 2; if group 6
        ' starts at 195 and the count is 230, wSGto(5) = 194 and wSGto(6) = 230.
        mycmd.CommandText = "SELECT * FROM PDFS22"
        myrder = mycmd.ExecuteReader                        '' 讀取資料集
        If myrder.HasRows Then
            Do While myrder.Read                            '' 讀取資料直到讀完為止
                If myrder("SGname") <> sSGN2 Then
                    If sSGN2 <> "" Then
                        iX = iX + 1
                    End If
                    sSGN2 = myrder("SGname")
                    wSGfrom(iX) = myrder("SGnumber")
                    Select Case iX - 1
                        Case 0 To 4
                            wSGto(iX - 1) = myrder("SGnumber") - 1
                        Case 5
                            wSGto(iX - 1) = myrder("SGnumber") - 1
                            wSGto(iX) = iCNTD
                        ' The first group (iX - 1 = -1) and any group past index 6 land here, so
                        ' they set only wSGfrom.
                        Case Else
                    End Select
                End If

            Loop
        End If
        myrder.Close()
        ''''
        myOptSGroup(0).Checked = True
        txtSGlabel.Text = ""

        ' Called directly because setting Checked to the value it already holds raises no
        ' CheckedChanged event.
        OptSGroup_CheckedChanged(myOptSGroup(0), New System.EventArgs())

        ' A mySrchBool of 1 or 2 selects that option; every other value falls back to option 0.
        Select Case mySrchBool
            Case 1
                myOptSrchBool(1).Checked = True
            Case 2
                myOptSrchBool(2).Checked = True
            Case Else
                myOptSrchBool(0).Checked = True
        End Select
        ''' 清除檢索資料
        Sub_Clear()
        '''
        If gQno > 0 Then        ''''''''''''''''''' 6/28 改
            ' Empties the history filled above whenever any entry exists, so the form opens with
            ' gQno at 0, lstSrch empty and gQList holding two default slots.
            ReDim gQList(1) : lstSrch.Items.Clear() : gQno = 0
        End If
        '''
        myconn.Close()
    End Sub

    ''' <summary>
    ''' Gives the menu button whose index is the selected tab plus 3 one color and every other
    ''' button from 3 to wcMenuMaxTab the other. A color is written only when it differs from the
    ''' current one, compared as OLE values. Example: selecting tab 2 colors p_CmdMenu(5).
    ''' </summary>
    Private Sub tabSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabSearch.Click
        Dim nX As Short
        '''
        For nX = 3 To wcMenuMaxTab
            If nX = tabSearch.SelectedIndex + 3 Then
                If System.Drawing.ColorTranslator.ToOle(p_CmdMenu(nX).BackColor) <> &HCC99 Then
                    p_CmdMenu(nX).BackColor = System.Drawing.ColorTranslator.FromOle(&HCC99)
                End If
            Else
                If System.Drawing.ColorTranslator.ToOle(p_CmdMenu(nX).BackColor) <> &HFEA656 Then
                    p_CmdMenu(nX).BackColor = System.Drawing.ColorTranslator.FromOle(&HFEA656)
                End If
            End If
        Next
        '''
        wSubCnt = 0
        ' wSubCnt is zeroed first so that Sub_Clear's subfile branch also shrinks wSubIdx to one
        ' slot.
        Call Sub_Clear()
    End Sub

    ''' <summary>
    ''' Resets only the selected tab's controls and always blanks lblText; with no tab selected
    ''' (index -1) nothing else changes. Several resets raise events through the handlers attached
    ''' in Load; clearing txtCName, for instance, reruns the name filter.
    ''' </summary>
    Private Sub Sub_Clear()
        Dim i, j As Short
        '''
        i = tabSearch.SelectedIndex
        '''
        lblText.Text = ""
        '''
        Select Case i
            Case 0  ''.Subfile
                ' wSubIdx shrinks to one slot only when wSubCnt is 0. Each box whose state
                ' actually changes raises CheckStateChanged.
                If wSubCnt = 0 Then ReDim wSubIdx(wSubCnt)
                For j = 0 To myChkSubFile.Length - 1
                    myChkSubFile(j).CheckState = CheckState.Unchecked
                Next j
                For j = 0 To lstSubFile.Items.Count - 1
                    lstSubFile.SetItemChecked(j, False)
                Next j
            Case 1  ''.Name
                ' The name grid is rebound before the option and text are reset, so the filter
                ' raised by clearing the text finds a bound source.
                sub_SetDTBLToDGrid_Cname()
                myOptName(0).Checked = True
                txtCName.Text = ""
            Case 2
                myOptElements(2).Checked = True
                lblElements.Text = " ( ex.) Si"
                txtElements.MaxLength = 2
                cmdElementsDlg.Enabled = True
            Case 3
                myOptNumeric(0).Checked = True
                ' The spacing combo is usable only while the second spacing option is checked, and
                ' the first option's caption becomes the numeric label.
                cmbSpacing.Enabled = myOptSpacings(1).Checked
                lblNumeric1.Text = myOptSpacings(0).Text : lblNumericEx.Text = "(ex.47-1473) 2.35"
                txtNumericFrom.Text = "" : txtNumericTo.Text = ""
            Case 4
                myOptRef(0).Checked = True
                lblRef.Text = "(ex.) Walker,D." : txtRef.Text = ""
            Case 5
                myOptComment(0).Checked = True
                cmbComment.Text = "Colorless"
                lblComment.Text = "" : txtComment.Text = ""
            Case 6
                myOptCrystal0(0).Checked = True
            Case 7
                myOptSGroup(0).Checked = True
                txtSGlabel.Text = ""
                OptSGroup_CheckedChanged(myOptSGroup(0), New System.EventArgs())
            Case 8
                sub_SetDTBLToDGrid_CFormula()
                txtCFormula.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' DataSource is set to Nothing first because Rows.Clear throws on a data-bound DataGridView. A
    ''' grid left with no DataSource is what tells the name filter to rebind it. The cached myBDS
    ''' sources are untouched.
    ''' </summary>
    Private Sub sub_SetDTBLToDGrid_Close()

        dgvCName.DataSource = Nothing : dgvCName.Rows.Clear()
        dgvCName.Visible = False
        dgvCFormula.DataSource = Nothing : dgvCFormula.Rows.Clear()
        dgvCFormula.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the name grid from the myBDS cache. Slots 0 to 3 are queried only while still Nothing,
    ''' so each DISTINCT query runs once while its slot stays filled.
    ''' </summary>
    Private Sub sub_SetDTBLToDGrid_Cname()
        Dim nDI As Integer
        Dim myConn As New OleDb.OleDbConnection
        ' Fill opens and closes the new connection itself, so it is never opened explicitly here.
        Dim mycmd As OleDb.OleDbCommand = myCon.CreateCommand()
        Dim myDa As New OleDb.OleDbDataAdapter(mycmd)
        Dim myDt As System.Data.DataTable
        Dim sString As String = ""
        On Error GoTo Err_Handle
        '''
        sub_SetDTBLToDGrid_Close()
        '''
        Cursor.Current = Cursors.WaitCursor
        myConn.ConnectionString = myConSTR
        mycmd.Connection = myConn
        '''
        nDI = 0
        Do
            myDt = New System.Data.DataTable
            ' Slot, table and column pairs are 0 PDFS03/IC, 1 PDFS09/OC, 2 PDFS04/MN and 3
            ' PDFS10/IF, matching the four name options below.
            If IsNothing(myBDS(nDI)) Then
                Select Case nDI
                    Case 0
                        mySQL = "PDFS03" : myVAL = "IC"
                    Case 1
                        mySQL = "PDFS09" : myVAL = "OC"
                    Case 2
                        mySQL = "PDFS04" : myVAL = "MN"
                    Case 3
                        mySQL = "PDFS10" : myVAL = "IF"
                    Case Else
                        Exit Do
                End Select
                sString = "SELECT DISTINCT " & myVAL & " FROM " & mySQL
                myBDS(nDI) = New BindingSource
                mycmd.CommandText = sString
                myDa.Fill(myDt)
                myBDS(nDI).DataSource = myDt
            End If
            nDI += 1
        Loop While nDI <= 3
        '''
        If myOptName(0).Checked Then
            ' The first checked name option picks the slot and sets the shared mySQL and myVAL,
            ' which the filter uses as its column. If none is checked, they keep whatever they
            ' held before.
            myNo = 0 : mySQL = "PDFS03" : myVAL = "IC"
        Else
            If myOptName(1).Checked Then
                myNo = 1 : mySQL = "PDFS09" : myVAL = "OC"
            Else
                If myOptName(2).Checked Then
                    myNo = 2 : mySQL = "PDFS04" : myVAL = "MN"
                Else
                    If myOptName(3).Checked Then
                        myNo = 3 : mySQL = "PDFS10" : myVAL = "IF"
                    End If
                End If
            End If
        End If
        '''
        With Me.dgvCName
            ' ColumnCount adds one unbound column before binding, so the bound DISTINCT column is
            ' appended at index 1 while index 0 is hidden. lblCNTC shows the source's count, which
            ' reflects any filter the cached source still carries. The grid stays hidden until the
            ' filter shows it.
            .ColumnCount = 1
            .DataSource = myBDS(myNo)
            lblCNTC.Text = myBDS(myNo).Count
            .Columns(0).Visible = False : .Columns(0).Width = txtCName.Width
            .Columns(1).Visible = True : .Columns(1).Width = txtCName.Width
            .ColumnHeadersVisible = False
            .RowHeadersVisible = False
            .BackgroundColor = System.Drawing.Color.White
            .Visible = False
        End With
        Exit Sub
Err_Handle:
        ' Any runtime error jumps here, and only the wait cursor is undone.
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub txtCName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Every edit refilters the name grid, including edits made in code by Sub_Clear and the
        ' double-click handler.
        sub_DataGridViewFilter_CName()
    End Sub

    ''' <summary>
    ''' Keeps every value in the myVAL column that compares greater than or equal to the typed text,
    ''' combined with myFilter.
    ''' </summary>
    Private Sub sub_DataGridViewFilter_CName()
        Dim mystr As String = ""
        Dim S As String = ""
        ' This local hides the cached myBDS field. It is the one the grid is bound to.
        Dim myBDS As BindingSource
        '''
        On Error GoTo Err_Handle
        '''
        With Me.dgvCName
            ' A grid closed by sub_SetDTBLToDGrid_Close is rebound here from the cache before
            ' filtering, which also resets myNo, mySQL and myVAL from the name options.
            If IsNothing(.DataSource) Then Call sub_SetDTBLToDGrid_Cname()
            ' Mono needs the filter set on the grid's own BindingSource: a wrapping one drops it.
            myBDS = .DataSource
            '''---- 設定篩選字串 Name ----
            '''
            If txtCName.Text = "" Then
                mystr = "" : .Visible = False
            Else
                ' Spaces are stripped and single quotes doubled so the text forms a valid quoted
                ' literal in the filter expression. Example: with myVAL IC, typing "O'Ne il" gives
                ' " ( IC >= 'O''Neil' ) ", prefixed by myFilter and AND when myFilter is not
                ' empty.
                S = txtCName.Text.Replace(" ", "").Replace("'", "''") '''
                mystr = " ( " & myVAL & " >= " & "'" & S & "' ) "
                If myFilter <> "" Then
                    mystr = " AND " & mystr
                End If
            End If

            ' With empty text only myFilter remains, so the source returns to its base filter.
            myBDS.Filter = myFilter & mystr
            ' The grid stays hidden for empty text or no rows.
            If (.RowCount < 1) Or txtCName.Text = "" Then
                .Visible = False
            Else
                .Visible = True
            End If
            .Columns(0).Visible = False : .Columns(0).Width = txtCName.Width
            .Columns(1).Visible = True : .Columns(1).Width = txtCName.Width
            ' This count reflects the filter just applied.
            lblCNTC.Text = .DataSource.Count
        End With
        Exit Sub
Err_Handle:
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the double-clicked value into txtCName, which reruns the filter, and then closes the
    ''' grid so it stays hidden after that run. Values at least myQStrMax characters long are cut to
    ''' 40 characters plus an asterisk; for example, a 50-character value becomes 41 characters when
    ''' myQStrMax is 50 or less.
    ''' </summary>
    Private Sub dgvCName_CellDoubleClick1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCName.CellDoubleClick
        If dgvCName.CurrentCell.Value = Nothing Then Exit Sub
        If Len(dgvCName.CurrentCell.Value) < myQStrMax Then
            txtCName.Text = CStr(dgvCName.CurrentCell.Value)
        Else
            txtCName.Text = Mid(CStr(dgvCName.CurrentCell.Value), 1, 40) & "*"
        End If
        sub_SetDTBLToDGrid_Close()
    End Sub

    ''' <summary>
    ''' Follows the same lazy pattern as the name loader for a single formula source: slot 4, table
    ''' PDFS23, column FL. It overwrites the shared myNo, mySQL and myVAL until the name loader runs
    ''' again.
    ''' </summary>
    Private Sub sub_SetDTBLToDGrid_CFormula()
        Dim myConn As New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand = myCon.CreateCommand()
        Dim myDa As New OleDb.OleDbDataAdapter(mycmd)
        Dim myDt As System.Data.DataTable
        Dim sString As String = ""
        '''
        On Error GoTo Err_Handle
        '''
        sub_SetDTBLToDGrid_Close()
        '''
        Cursor.Current = Cursors.WaitCursor
        myConn.ConnectionString = myConSTR
        mycmd.Connection = myConn
        '''
        myNo = 4 : mySQL = "PDFS23" : myVAL = "FL"
        '''
        If IsNothing(myBDS(myNo)) Then
            myDt = New System.Data.DataTable
            sString = "SELECT DISTINCT " & myVAL & " FROM " & mySQL
            myBDS(myNo) = New BindingSource
            mycmd.CommandText = sString
            myDa.Fill(myDt)
            myBDS(myNo).DataSource = myDt
        End If
        '''
        With Me.dgvCFormula
            .ColumnCount = 1
            .DataSource = myBDS(myNo)
            ' lblCNTF shows the source's count, which reflects any filter left on the cached
            ' source.
            lblCNTF.Text = myBDS(myNo).Count
            .Columns(0).Visible = False : .Columns(0).Width = txtCFormula.Width
            .Columns(1).Visible = True : .Columns(1).Width = txtCFormula.Width
            .ColumnHeadersVisible = False
            .RowHeadersVisible = False
            .BackgroundColor = System.Drawing.Color.White
            .Visible = False
        End With
        Exit Sub
Err_Handle:
        Cursor.Current = Cursors.Default
    End Sub

End Class
