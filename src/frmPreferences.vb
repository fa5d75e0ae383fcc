' Lets the user set search preferences and build a chain of subfile search criteria, then turns
' that chain into a record selection and opens the results window. Ticking boxes or list items
' records selection codes in wSubIdx. cmdSubOK turns each code into a criterion with a hit count
' through fnkQuerySet, which appends it to the shared pQList array and shows it as a text line in
' lstSrch. Each criterion but the last carries a Boolean operator that links it to the next one.
' On OK, subHanPbar evaluates the chain left to right into the pHanPfNo flag array, indexed by
' record number. sub_cmdOK then stores the preference values and shows frmHanawalt; list line i of
' lstSrch matches pQList(i + 1), so any edit to one must be made to the other as well.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Friend Class frmPreferences
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Selection codes picked but not yet turned into criteria, 1-based: element 0 is never read.
    ''' Codes 0 to 5 are the checkbox indexes, and codes from 6 up are lstSubFile indexes plus
    ''' wLstIdx.
    ''' </summary>
    Dim wSubIdx() As Short
    ''' <summary>
    ''' wSubCnt is the number of live entries in wSubIdx and also its upper bound. wLstIdx is the
    ''' offset that moves a lstSubFile index past the six checkbox codes.
    ''' </summary>
    Dim wSubCnt, wLstIdx As Short
    ''' <summary>
    ''' Set by subHanPbar when its error handler runs, so callers can stop before the results window
    ''' is opened.
    ''' </summary>
    Dim wHanErr As Boolean
    ''' <summary>
    ''' Arrays that let designer controls be reached by index; Load fills them and FormClosing
    ''' disposes them.
    ''' </summary>
    Dim myFraTab() As System.Windows.Forms.Panel
    Dim myOptSrchBool() As System.Windows.Forms.RadioButton
    Dim myChkSubFile() As System.Windows.Forms.CheckBox
    Dim myOptUlambda() As System.Windows.Forms.RadioButton
    Dim myOptPrefer() As System.Windows.Forms.RadioButton
    Dim myTxtPrefer() As System.Windows.Forms.TextBox
    Dim myOptU() As System.Windows.Forms.RadioButton
    Dim myLblU() As System.Windows.Forms.Label
    ''' <summary>
    ''' Disposes every control held in the index arrays, using the array sizes set in Load: 2
    ''' panels, 3 operator options, 6 checkboxes, 2 of each preference pair, 8 options and 10
    ''' labels.
    ''' </summary>
    Private Sub frmPreferences_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim i, n, un, l As Short
        For i = 0 To 1
            If Not myFraTab(i) Is Nothing Then
                myFraTab(i).Dispose()
            End If
        Next i

        For i = 0 To 2
            If Not myOptSrchBool(i) Is Nothing Then
                myOptSrchBool(i).Dispose()
            End If
        Next i

        For n = CShort(0) To CShort((myChkSubFile.Length - 1))
            If Not myChkSubFile(n) Is Nothing Then
                myChkSubFile(n).Dispose()
            End If
        Next n

        For i = 0 To 1
            If Not myOptUlambda(i) Is Nothing Then
                myOptUlambda(i).Dispose()
            End If
        Next i

        For i = 0 To 1
            If Not myOptPrefer(i) Is Nothing Then
                myOptPrefer(i).Dispose()
            End If
        Next i

        For i = 0 To 1
            If Not myTxtPrefer(i) Is Nothing Then
                myTxtPrefer(i).Dispose()
            End If
        Next i

        For un = CShort(0) To CShort((myOptU.Length - 1))
            If Not myOptU(un) Is Nothing Then
                myOptU(un).Dispose()
            End If
        Next un

        ' The bound is myOptU.Length - 1 + 2, which is 8 - 1 + 2 = 9, so it covers all ten labels
        ' lblU00 to lblU09.
        For l = CShort(0) To CShort(((myOptU.Length - 1) + 2))
            If Not myLblU(l) Is Nothing Then
                myLblU(l).Dispose()
            End If
        Next l

        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Closes the form without saving anything; pQList and the criterion list are left as they are.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' Wires the control arrays, fills the preference controls from the shared values (replacing
    ''' out-of-range values with defaults), adds the subfile choices and shows the criteria already
    ''' kept in pQList.
    ''' </summary>
    Private Sub frmPreferences_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i, n As Short
        Dim TmpStr As String
        Dim wkProd As String

        Me.Owner = frmMain

        ' The arrays must be sized and filled before any handler below is attached, because every
        ' handler looks up its sender with Array.IndexOf on them.
        ReDim myFraTab(1)
        ReDim myOptSrchBool(2)
        ReDim myChkSubFile(5)
        ReDim myOptUlambda(1)
        ReDim myOptPrefer(1)
        ReDim myTxtPrefer(1)
        ReDim myOptU(7)
        ReDim myLblU(9)

        myFraTab(0) = Me.fraTab0
        myFraTab(1) = Me.fraTab1

        myOptSrchBool(0) = Me.optSrchBool0
        myOptSrchBool(1) = Me.optSrchBool1
        myOptSrchBool(2) = Me.optSrchBool2

        myChkSubFile(0) = Me.chkSubFile0
        myChkSubFile(1) = Me.chkSubFile1
        myChkSubFile(2) = Me.chkSubFile2
        myChkSubFile(3) = Me.chkSubFile3
        myChkSubFile(4) = Me.chkSubFile4
        myChkSubFile(5) = Me.chkSubFile5

        myOptUlambda(0) = Me.optUlambda0
        myOptUlambda(1) = Me.optUlambda1

        myOptPrefer(0) = Me.optPrefer0
        myOptPrefer(1) = Me.optPrefer1

        myTxtPrefer(0) = Me.txtPrefer0
        myTxtPrefer(1) = Me.txtPrefer1

        myOptU(0) = Me.optU0
        myOptU(1) = Me.optU1
        myOptU(2) = Me.optU2
        myOptU(3) = Me.optU3
        myOptU(4) = Me.optU4
        myOptU(5) = Me.optU5
        myOptU(6) = Me.optU6
        myOptU(7) = Me.optU7

        myLblU(0) = Me.lblU00
        myLblU(1) = Me.lblU01
        myLblU(2) = Me.lblU02
        myLblU(3) = Me.lblU03
        myLblU(4) = Me.lblU04
        myLblU(5) = Me.lblU05
        myLblU(6) = Me.lblU06
        myLblU(7) = Me.lblU07
        myLblU(8) = Me.lblU08
        myLblU(9) = Me.lblU09

        ' The handlers are attached here in code and not through Handles, so each one is wired
        ' only after the arrays it searches exist.
        For i = 0 To CShort(myChkSubFile.Length - 1)
            If Not (myChkSubFile(i) Is Nothing) Then
                AddHandler myChkSubFile(i).CheckStateChanged, AddressOf Me.chkSubFile_CheckStateChanged
            End If
        Next i

        For i = 0 To 1
            If Not (myOptPrefer(i) Is Nothing) Then
                AddHandler myOptPrefer(i).CheckedChanged, AddressOf Me.OptPrefer_CheckedChanged
            End If
        Next i

        For i = 0 To 1
            If Not (myTxtPrefer(i) Is Nothing) Then
                AddHandler myTxtPrefer(i).Validating, AddressOf Me.txtPrefer_Validating
            End If
        Next i

        ' Setting Checked here already fires OptPrefer_CheckedChanged, which fills cmbRotation;
        ' the block below then fills it again the same way.
        If pHanFink = -1 Then
            myOptPrefer(1).Checked = True
        Else
            myOptPrefer(0).Checked = True
        End If

        ' Values outside the accepted range fall back to defaults: 0.1 for pHanTErr, 1000 for
        ' pHanLowG and 0 for pHanWDsp.
        If Val(pHanTErr) < 0.01 Or Val(pHanTErr) > 0.2 Then pHanTErr = 0.1
        myTxtPrefer(0).Text = CStr(pHanTErr)
        If pHanLowG < 0 Or pHanLowG > 7000 Then pHanLowG = 1000
        myTxtPrefer(1).Text = CStr(pHanLowG)
        If pHanWDsp < 0 Or pHanWDsp > 1 Then pHanWDsp = 0
        ' Turns the 0/1 flag into a check state: (0 - 1)^2 = 1 (Checked) and (1 - 1)^2 = 0
        ' (Unchecked), which is the reverse mapping of the one sub_cmdOK writes back.
        Me.chkWeightD.CheckState = CInt((pHanWDsp - 1) ^ 2)

        Me.cmbRotation.Items.Clear()
        ' With the second option, rotations 3 to 8 are offered and the item index is pHanMaxR - 3,
        ' so 8 selects the sixth item "8". A stored value of 3 or less, or above 8, becomes 8.
        ' Otherwise only "3" is offered.
        If myOptPrefer(1).Checked = True Then
            If pHanMaxR <= 3 Or pHanMaxR > 8 Then pHanMaxR = 8
            Me.cmbRotation.Items.Add("3")
            Me.cmbRotation.Items.Add("4")
            Me.cmbRotation.Items.Add("5")
            Me.cmbRotation.Items.Add("6")
            Me.cmbRotation.Items.Add("7")
            Me.cmbRotation.Items.Add("8")
            Me.cmbRotation.SelectedIndex = pHanMaxR - 3
        Else
            pHanMaxR = 3
            Me.cmbRotation.Items.Add("3")
            Me.cmbRotation.SelectedIndex = 0
        End If

        ' The checkboxes use codes 0 to 5, so list item 0 becomes code 6 once wLstIdx is added.
        wLstIdx = 6
        Me.myChkSubFile(0).Text = "ALL"
        Me.myChkSubFile(1).Text = "Pure ICDD"
        Me.myChkSubFile(2).Text = "ICSD"
        Me.myChkSubFile(3).Text = "NIST"
        Me.myChkSubFile(4).Text = "Crystal Data"
        ' The sixth checkbox is shown only for the two product codes tested here; for any other
        ' product it stays hidden.
        wkProd = p_Product_Name
        If wkProd = "PLU" Or wkProd = "MIN" Then
            Me.myChkSubFile(5).Text = "MPDS"
            If Me.myChkSubFile(5).Visible = False Then
                Me.myChkSubFile(5).Visible = True
            End If
        Else
            Me.myChkSubFile(5).Visible = False
        End If

        ' The item order must match the Case numbers in cmdSubOK_Click minus wLstIdx. For example,
        ' "Battery subfile" is index 6, which gives code 12 (BAT), and "Clay" is index 57, which
        ' gives code 63 (CLY).
        lstSubFile.Items.Add("Inorganic")
        lstSubFile.Items.Add("Organic")
        lstSubFile.Items.Add("Deleted")
        lstSubFile.Items.Add("Mineral")
        lstSubFile.Items.Add("Metal/Alloy")
        lstSubFile.Items.Add("Excipients and Related Materials")
        'ADD FOR BATTERY
        lstSubFile.Items.Add("Battery subfile")
        '---------------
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
        lstSubFile.SelectedIndex = -1

        ' Rebuilds the criterion lines from pQList, which outlives the form. Each line is the code
        ' in brackets, the label padded to 41 characters, the hit count right-aligned in 6
        ' characters, and the operator that links it to the next criterion.
        For n = 1 To pQno
            TmpStr = "(" + New String(pQList(n).QCod) & ") " & New String(pQList(n).QStr) + Space(41 - Len(New String(pQList(n).QStr))) & CStr(pQList(n).QHit).PadLeft(6) & "   " & New String(pQList(n).QBol)
            Me.lstSrch.Items.Add(TmpStr)
        Next n

        ' Puts the first tab panel on top each time the form opens.
        Me.myFraTab(0).BringToFront()

    End Sub
    ''' <summary>
    ''' Turns every pending selection code into a search criterion with a hit count, then clears all
    ''' subfile ticks so the next selection starts empty.
    ''' </summary>
    Private Sub cmdSubOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubOK.Click
        Dim n As Short
        Dim k As Integer
        Dim SQL As String
        Dim MySel As System.Data.OleDb.OleDbCommand
        MySel = New System.Data.OleDb.OleDbCommand
        MySel.Connection = pCn
        Dim MyDR As OleDbDataReader
        Dim prdCd As String = ""
        Dim prdSt As String = ""
        SQL = ""

        ' Codes are handled in the order they were ticked, so the criteria appear in lstSrch in
        ' that same order.
        For n = CShort(1) To wSubCnt
            ' Maps a code to the short subfile code used in the database (prdCd) and to the label
            ' shown to the user (prdSt); codes 6 to 63 follow the lstSubFile order.
            Select Case wSubIdx(n)
                Case Is = 0
                    prdCd = "ALL"
                    prdSt = "ALL"
                Case Is = 1
                    prdCd = "ICD"
                    prdSt = "ICDD"
                Case Is = 2
                    prdCd = "FIZ"
                    prdSt = "ICSD"
                Case Is = 3
                    prdCd = "NST"
                    prdSt = "NIST"
                Case Is = 4
                    prdCd = "CRD"
                    prdSt = "Crystal Data"
                Case Is = 5
                    prdCd = "LPF"
                    prdSt = "MPDS"
                    '-----MDI 1st Letter
                Case Is = 6
                    prdCd = "I"
                    prdSt = "Inorganic"
                Case Is = 7
                    prdCd = "O"
                    prdSt = "Organic"
                Case Is = 8
                    prdCd = "D"
                    prdSt = "Deleted"
                    '-----MDI 2nd letter
                Case Is = 9
                    prdCd = "M"
                    prdSt = "Mineral"
                Case Is = 10
                    prdCd = "A"
                    prdSt = "Metal/Alloy"
                Case Is = 11
                    prdCd = "EXC"
                    prdSt = "Excipients and Related Materials"
                    'ADD FOR BATTERY
                Case Is = 12
                    prdCd = "BAT"
                    prdSt = "Battery subfile"
                    '----------------
                Case Is = 13
                    prdCd = "CSD"
                    prdSt = "CSD"
                Case Is = 14
                    prdCd = "CEM"
                    prdSt = "Cement and Hydration Product"
                Case Is = 15
                    prdCd = "CER"
                    prdSt = "Ceramic(all)"
                Case Is = 16
                    prdCd = "CHL"
                    prdSt = "Intercalate"
                Case Is = 17
                    prdCd = "COR"
                    prdSt = "Corrosion"
                Case Is = 18
                    prdCd = "CP"
                    prdSt = "Common Phase"
                Case Is = 19
                    prdCd = "EDU"
                    prdSt = "Educational pattern"
                Case Is = 20
                    prdCd = "EXP"
                    prdSt = "Explosive"
                Case Is = 21
                    prdCd = "FOR"
                    prdSt = "Forensic"
                Case Is = 22
                    prdCd = "ION"
                    prdSt = "Ionic Conductor"
                Case Is = 23
                    prdCd = "NBS"
                    prdSt = "NBS pattern"
                Case Is = 24
                    prdCd = "PHR"
                    prdSt = "Pharmaceutical and Related Materials"
                Case Is = 25
                    prdCd = "PIG"
                    prdSt = "Pigment/Dye"
                Case Is = 26
                    prdCd = "POL"
                    prdSt = "Polymer"
                Case Is = 27
                    prdCd = "SCM"
                    prdSt = "Superconducting Material"
                Case Is = 28
                    prdCd = "MMM"
                    prdSt = "Microporous and Mesoporous Materials"
                Case Is = 29
                    prdCd = "GMR"
                    prdSt = "Giant Magneto Resistance"
                Case Is = 30
                    prdCd = "MRK"
                    prdSt = "Compound Present in Merk index"
                Case Is = 31
                    prdCd = "ALK"
                    prdSt = "Alkaloids"
                Case Is = 32
                    prdCd = "APC"
                    prdSt = "Amino Acids, Peptides & Complexes"
                Case Is = 33
                    prdCd = "CAR"
                    prdSt = "Carbohydrate"
                Case Is = 34
                    prdCd = "NUC"
                    prdSt = "Nucleosides & Nucleotides"
                Case Is = 35
                    prdCd = "PCC"
                    prdSt = "Porphyrins"
                Case Is = 36
                    prdCd = "STE"
                    prdSt = "Steroids"
                Case Is = 37
                    prdCd = "TER"
                    prdSt = "Terpenes"
                Case Is = 38
                    prdCd = "TEM"
                    prdSt = "Thermoelectric Material"
                Case Is = 39
                    prdCd = "MOD"
                    prdSt = "Modulated Structure"
                Case Is = 40
                    prdCd = "HSM"
                    prdSt = "Hydrogen Storage Materials"
                Case Is = 41
                    prdCd = "RXA"
                    prdSt = "Material with Bioactivity"
                Case Is = 42
                    prdCd = "BIO"
                    prdSt = "Bioceramic Material"
                Case Is = 43
                    prdCd = "FER"
                    prdSt = "Ferroelectric Material"
                Case Is = 44
                    prdCd = "MIC"
                    prdSt = "Microwave Material"
                Case Is = 45
                    prdCd = "PRV"
                    prdSt = "Perovskite"
                Case Is = 46
                    prdCd = "SEM"
                    prdSt = "Semiconductor"
                Case Is = 47
                    prdCd = "SCC"
                    prdSt = "Conventional Superconductor"
                Case Is = 48
                    prdCd = "SCR"
                    prdSt = "Superconductor Related Material"
                Case Is = 49
                    prdCd = "SCP"
                    prdSt = "Superconductor Reaction Material"
                Case Is = 50
                    prdCd = "SCT"
                    prdSt = "High Tc Superconductor"
                Case Is = 51
                    prdCd = "MIN"
                    prdSt = "Mineral(natural)"
                Case Is = 52
                    prdCd = "GEM"
                    prdSt = "Gem(Mineral Related)"
                Case Is = 53
                    prdCd = "NAT"
                    prdSt = "Natural(Mineral Related)"
                Case Is = 54
                    prdCd = "SYN"
                    prdSt = "Synthetic(Mineral Related)"
                Case Is = 55
                    prdCd = "CLA"
                    prdSt = "Clathrates"
                Case Is = 56
                    prdCd = "MOF"
                    prdSt = "Metal-Organic Framework"
                Case Is = 57
                    prdCd = "ZEO"
                    prdSt = "Zeolite"
                Case Is = 58
                    prdCd = "NAR"
                    prdSt = "Narcotic"
                Case Is = 59
                    prdCd = "PSY"
                    prdSt = "Psychotropic"
                Case Is = 60
                    prdCd = "DEP"
                    prdSt = "Depressant"
                Case Is = 61
                    prdCd = "PES"
                    prdSt = "Pesticide & Antimicrobial"
                Case Is = 62
                    prdCd = "STM"
                    prdSt = "Stimulant"
                Case Is = 63
                    prdCd = "CLY"
                    prdSt = "Clay"
            End Select

            ' Code 0 selects every record: its hit count is pMaxRecord and it has no condition.
            ' subHanPbar detects it by that hit count and reads PDFS01 whole.
            If wSubIdx(n) = 0 Then
                Call fnkQuerySet(pMaxRecord, "SF", prdCd, prdSt, "", "PDFS01")
            Else
                ' The inner query groups the matching PDFS02 rows by RN and the outer query counts
                ' the groups. The result is the number of distinct records in the subfile, not the
                ' number of rows.
                SQL = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS02 WHERE SF=? GROUP BY RN)"
                MySel.CommandText = SQL
                MySel.Parameters.Clear()
                MySel.Parameters.AddWithValue("SF", prdCd)
                MyDR = MySel.ExecuteReader

                If MyDR.HasRows Then
                    MyDR.Read()
                    k = MyDR("test")
                    ' The stored condition is plain SQL text; subHanPbar later inserts it into its
                    ' own SELECT on the PDFS02 table. A count of 0 makes fnkQuerySet show a
                    ' message and add nothing.
                    Call fnkQuerySet(k, "SF", prdCd, prdSt, "PDFS02.SF='" + prdCd + "'", "PDFS02")
                End If

                MyDR.Close()
            End If
        Next n

        ' The selection is emptied before the boxes are unticked. The CheckStateChanged events
        ' raised by the unticking then loop over zero entries and leave wSubIdx alone.
        wSubCnt = 0
        ReDim wSubIdx(wSubCnt)

        For n = CShort(0) To CShort(myChkSubFile.Length - 1)
            myChkSubFile(n).CheckState = CInt(System.Windows.Forms.CheckState.Unchecked)
        Next n

        ' SetItemChecked raises no MouseUp, so these resets do not pass through
        ' lstSubFile_MouseUp.
        For n = 0 To CShort((lstSubFile.Items.Count - 1))
            lstSubFile.SetItemChecked(n, False)
        Next n

        ' Selects the newest criterion line; on an empty list this sets -1, which means no
        ' selection.
        lstSrch.SelectedIndex = lstSrch.Items.Count - 1

    End Sub
    ''' <summary>
    ''' Keeps wSubIdx in step with the checkboxes: a tick appends the box index as a code, and an
    ''' untick removes that code and moves the later entries down one place.
    ''' </summary>
    Private Sub chkSubFile_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i, j, Li, Lj As Short

        i = CShort(Array.IndexOf(myChkSubFile, sender))

        If myChkSubFile(i).CheckState = CInt(System.Windows.Forms.CheckState.Checked) Then
            wSubCnt = wSubCnt + 1
            ReDim Preserve wSubIdx(wSubCnt)
            wSubIdx(wSubCnt) = i
        Else
            ' Finds the first entry with this code, moves each later entry one slot down, then
            ' shrinks the array. For example, codes {3, 1, 5} with box 1 unticked become {3, 5}
            ' and wSubCnt becomes 2.
            For j = 1 To wSubCnt
                If wSubIdx(j) = i Then
                    For Lj = j To wSubCnt - 1
                        wSubIdx(Lj) = wSubIdx(Lj + 1)
                    Next Lj
                    wSubCnt = wSubCnt - 1
                    ReDim Preserve wSubIdx(wSubCnt)
                    Exit For
                End If
            Next j
        End If
    End Sub
    ''' <summary>
    ''' Syncs wSubIdx with the checked state of the list item just clicked, using the item index
    ''' plus wLstIdx as the code.
    ''' </summary>
    Private Sub lstSubFile_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSubFile.MouseUp
        Dim i, j, k, Li As Short
        If lstSubFile.SelectedIndex = -1 Then Exit Sub

        If lstSubFile.GetItemChecked(lstSubFile.SelectedIndex) = True Then
            k = 0
            ' A mouse-up can repeat on an item that is already checked, so the code is appended
            ' only if it is not in wSubIdx yet.
            For i = 1 To wSubCnt
                If wSubIdx(i) = lstSubFile.SelectedIndex + wLstIdx Then
                    k = 1
                    Exit For
                End If
            Next i
            If k = 0 Then
                wSubCnt = wSubCnt + 1
                ReDim Preserve wSubIdx(wSubCnt)
                wSubIdx(wSubCnt) = lstSubFile.SelectedIndex + wLstIdx
            End If

        Else
            ' Same removal as for the checkboxes: the matching entry is dropped and later entries
            ' move down one place.
            For j = 1 To wSubCnt
                If wSubIdx(j) = lstSubFile.SelectedIndex + wLstIdx Then
                    For Li = j To wSubCnt - 1
                        wSubIdx(Li) = wSubIdx(Li + 1)
                    Next Li
                    wSubCnt = wSubCnt - 1
                    ReDim Preserve wSubIdx(wSubCnt)
                    Exit For
                End If
            Next j
        End If

    End Sub
    ''' <summary>
    ''' Runs the search for only the double-clicked criterion (entry index + 1 as both start and
    ''' end) and opens the results, unless the database step failed.
    ''' </summary>
    Private Sub lstSrch_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSrch.DoubleClick
        Dim index As Short = lstSrch.SelectedIndex
        If index = -1 Then Exit Sub
        Call subHanPbar(index + 1, index + 1)
        If wHanErr Then Exit Sub
        Call sub_cmdOK()
    End Sub
    Private Sub lstSrch_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstSrch.MouseDown

        Dim mP As Point = System.Windows.Forms.Control.MousePosition

        If lstSrch.Items.Count < 2 Then
            Exit Sub
        End If

        If lstSrch.SelectedIndex = -1 Then
            Exit Sub
        End If

        If lstSrch.SelectedIndex = lstSrch.Items.Count - 1 Then
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Deletes the selected criterion from the list and from pQList. List index i holds entry i +
    ''' 1, so the entries after it move down one place.
    ''' </summary>
    Private Sub cmdSrchDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSrchDel.Click

        Dim n As Short
        Dim TmpStr As String
        Dim index As Short = lstSrch.SelectedIndex

        If index = -1 Then
            Exit Sub
        End If

        lstSrch.Items.RemoveAt(index)

        ' Copies entry n + 1 into n for n = index + 1 to pQno - 1. For example, with 4 entries and
        ' list index 1 deleted, entries 3 and 4 move to slots 2 and 3.
        For n = index + 1 To pQno
            If n = pQno Then
                Exit For
            End If
            pQList(n).QBol = pQList(n + 1).QBol
            pQList(n).QHit = pQList(n + 1).QHit
            pQList(n).QCod = pQList(n + 1).QCod
            pQList(n).QStr = pQList(n + 1).QStr
            pQList(n).QDtl = pQList(n + 1).QDtl
            pQList(n).QSql = pQList(n + 1).QSql
            pQList(n).QTbl = pQList(n + 1).QTbl
        Next n

        pQno = pQno - 1
        ' When the last criterion is deleted, pQList keeps its old size, and pQno = 0 alone marks
        ' it as empty.
        If pQno <> 0 Then
            ReDim Preserve pQList(pQno)
        End If

        If index <> 0 And index = pQno Then
            lstSrch.Items.RemoveAt(pQno - 1)
            pQList(pQno).QBol = CStr("").ToCharArray()
            TmpStr = "(" & New String(pQList(pQno).QCod) & ") " & New String(pQList(pQno).QStr) & Space(41 - Len(New String(pQList(pQno).QStr))) & CStr(pQList(pQno).QHit).PadLeft(6)
            lstSrch.Items.Add(TmpStr)
        End If

    End Sub
    ''' <summary>
    ''' After a Yes answer, drops all criteria and pending selections. The message box defaults to
    ''' No.
    ''' </summary>
    Private Sub cmdSrchDelAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSrchDelAll.Click
        Dim msgTxt, dtlTxt As String
        Dim msgBtn As MsgBoxStyle
        Dim msgRpl As MsgBoxResult

        If pQno = 0 Then
        Else
            msgTxt = "Clear all search criteria."
            msgBtn = MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2
            dtlTxt = Me.Text
            msgRpl = MsgBox(msgTxt, msgBtn, dtlTxt)
            ' 6 is the value of MsgBoxResult.Yes.
            If msgRpl = 6 Then              'MsgBoxResult.Yes
                wSubCnt = 0
                ReDim wSubIdx(wSubCnt)
                ' pQList is left with slots 0 and 1 while pQno is 0; fnkQuerySet fills slot 1
                ' next.
                ReDim pQList(1)
                Me.lstSrch.Items.Clear()
                pQno = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the operator of the selected criterion from the context menu. If it is unchanged,
    ''' nothing happens; otherwise every list line is rebuilt from pQList so the text shows the new
    ''' operator.
    ''' </summary>
    Public Sub PopupMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ANDToolStripMenuItem1.Click, ORToolStripMenuItem1.Click, NOTToolStripMenuItem1.Click
        Dim n As Short
        Dim TmpStr As String

        Select Case True
            Case True = (sender Is ANDToolStripMenuItem1)
                ' List index i maps to pQList(i + 1); the operator links that criterion to the one
                ' that follows it.
                If New String(pQList(lstSrch.SelectedIndex + 1).QBol) = CStr("AND") Then Exit Sub
                pQList(lstSrch.SelectedIndex + 1).QBol = CStr("AND").ToCharArray()
            Case True = (sender Is ORToolStripMenuItem1)
                If New String(pQList(lstSrch.SelectedIndex + 1).QBol) = CStr("OR") Then Exit Sub
                pQList(lstSrch.SelectedIndex + 1).QBol = CStr("OR").ToCharArray()
            Case True = (sender Is NOTToolStripMenuItem1)
                If New String(pQList(lstSrch.SelectedIndex + 1).QBol) = CStr("NOT") Then Exit Sub
                pQList(lstSrch.SelectedIndex + 1).QBol = CStr("NOT").ToCharArray()
        End Select

        lstSrch.Items.Clear()

        For n = 1 To pQno
            TmpStr = "(" + New String(pQList(n).QCod) & ") " & New String(pQList(n).QStr) + Space(41 - Len(New String(pQList(n).QStr))) & CStr(pQList(n).QHit).PadLeft(6) & "   " & New String(pQList(n).QBol)
            Me.lstSrch.Items.Add(TmpStr)
        Next n

    End Sub
    ''' <summary>
    ''' Appends one criterion to pQList and lstSrch. qh is the hit count, qc the code shown in
    ''' brackets, qs the short subfile code, qd the label, qq the SQL condition and qt the table
    ''' name. A hit count of 0 adds nothing and shows a message.
    ''' </summary>
    Private Sub fnkQuerySet(ByRef qh As Integer, ByRef qc As String, ByRef qs As String, ByRef qd As String, ByRef qq As String, ByRef qt As String)
        Dim TmpStr, TmpStr2 As String
        If qh = 0 Then
            MsgBox("No hit result, Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        pQno = pQno + 1
        ReDim Preserve pQList(pQno)

        pQList(pQno).QHit = qh
        pQList(pQno).QCod = qc.ToCharArray()
        pQList(pQno).QStr = qs.ToCharArray()
        pQList(pQno).QDtl = qd
        pQList(pQno).QSql = qq.ToCharArray()
        pQList(pQno).QTbl = qt.ToCharArray()

        ' The new criterion is the last one, so its line has no operator yet.
        TmpStr = "(" + qc & ") " + qs + Space(41 - Len(qs)) & CStr(qh).PadLeft(6)
        If pQno > 1 Then
            lstSrch.Items.RemoveAt(pQno - 2)
            TmpStr2 = "(" + New String(pQList(pQno - 1).QCod) & ") " & New String(pQList(pQno - 1).QStr) + Space(41 - Len(New String(pQList(pQno - 1).QStr))) & CStr(pQList(pQno - 1).QHit).PadLeft(6)
            If myOptSrchBool(0).Checked = True Then
                TmpStr2 = TmpStr2 & "   " & "AND"
                pQList(pQno - 1).QBol = CStr("AND").ToCharArray()
            ElseIf myOptSrchBool(1).Checked = True Then
                TmpStr2 = TmpStr2 & "   " & "OR"
                pQList(pQno - 1).QBol = CStr("OR").ToCharArray()
            ElseIf myOptSrchBool(2).Checked = True Then
                TmpStr2 = TmpStr2 & "   " & "NOT"
                pQList(pQno - 1).QBol = CStr("NOT").ToCharArray()
            End If
            Me.lstSrch.Items.Add(TmpStr2)
        End If
        Me.lstSrch.Items.Add(TmpStr)

    End Sub
    ''' <summary>
    ''' Builds pHanRTxt, a readable summary of the search: the match count, then each label joined
    ''' to the next by its lower-cased operator, with a final full stop. With no criteria it reads
    ''' "Search Object : All.".
    ''' </summary>
    Private Sub sub_List()
        Dim i As Short
        If pQno > 0 Then
            pHanRTxt = "Search Object : " + CStr(pHanPfCt) + "." & vbCrLf & Trim(pQList(i).QDtl)

            For i = 2 To pQno
                pHanRTxt = Trim(pHanRTxt) & Space(1) & LCase(Trim(New String(pQList(i - 1).QBol))) & Space(1) & Trim(pQList(i).QDtl)
            Next i

            pHanRTxt = Trim(pHanRTxt) & "."

        Else
            pHanRTxt = "Search Object : All."
        End If

    End Sub
    ''' <summary>
    ''' Evaluates criteria wkSta to wkEnd from left to right into pHanPfNo. A slot set to 1 marks a
    ''' selected record number, and pHanPfCt holds the number of selected records. It opens its own
    ''' Jet connection to the database in the application folder and pauses the main timer while it
    ''' runs.
    ''' </summary>
    Private Sub subHanPbar(ByRef wkSta As Short, ByRef wkEnd As Short)
        Dim SQL As String
        Dim i, j, k, nLast As Integer
        Dim pCn2 As New OleDb.OleDbConnection
        Dim pCm2 As New OleDb.OleDbCommand
        Dim pRs2 As OleDbDataReader
        Dim nNoSet As Integer = 0
        Dim iNoList, iList() As Integer

        frmMain.MainTimer0.Enabled = False
        wHanErr = False
        pCn2.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\WinPDF2.mdb"
        pCn2.Open()
        pCm2.Connection = pCn2

        Cursor.Current = Cursors.WaitCursor
        ' Any error after this point jumps to NoDBase, which restores the cursor and timer, closes
        ' the connection and sets wHanErr.
        On Error GoTo NoDBase
        lblText.Text = "Retrieving from Database ..."
        lblText.TextAlign = ContentAlignment.MiddleLeft
        stStrip.Parent.Refresh()
        ' The display and filter counters are reset so the results window starts from the new
        ' selection.
        pbNoData = 0
        pbNoShow = 0
        pbNoRSet = 0            'Init filter record

        iNoList = 0
        ReDim iList(iNoList)

        pHanPfCt = 0                                                'Clear previous record
        ' ReDim gives a zeroed array with slots 0 to pMaxRecord, so every record starts
        ' unselected. A null RN is mapped to slot 0.
        ReDim pHanPfNo(pMaxRecord)

        ' With a single criterion the selection is simply its record set, and the condition is put
        ' in brackets.
        If wkSta = wkEnd Then
            ' pSQL holds the readable form of the expression, for example "(SF) MIN AND(SF) CLY",
            ' built up as each criterion is applied.
            pSQL = "(" & New String(pQList(wkSta).QCod) & ") " & Trim(New String(pQList(wkSta).QStr))
            ' A hit count equal to pMaxRecord means the "ALL" criterion, which reads every RN from
            ' PDFS01 and has no condition.
            If pQList(wkSta).QHit = pMaxRecord Then
                pCm2.CommandText = "SELECT RN FROM PDFS01;"
            Else
                pCm2.CommandText = "SELECT DISTINCT " & New String(pQList(wkSta).QTbl) & ".RN FROM " & New String(pQList(wkSta).QTbl) _
                               & " WHERE (" & Trim(New String(pQList(wkSta).QSql)) & ");"
            End If
            pRs2 = pCm2.ExecuteReader()
            If pRs2.HasRows Then
                nLast = 0
                While pRs2.Read()
                    nLast = nLast + 1
                    pHanPfNo(CInt(IIf(IsDBNull(pRs2("RN")), 0, pRs2("RN")))) = 1
                End While
                ' pHanPfCt counts rows read. This is the number of selected records because the
                ' query uses DISTINCT.
                pHanPfCt = nLast
            End If
            pRs2.Close()

        Else

            pSQL = "(" & New String(pQList(wkSta).QCod) & ") " & Trim(New String(pQList(wkSta).QStr))
            If pQList(wkSta).QHit = pMaxRecord Then
                pCm2.CommandText = "SELECT RN FROM PDFS01;"
            Else
                pCm2.CommandText = "SELECT DISTINCT " & New String(pQList(wkSta).QTbl) & ".RN FROM " & New String(pQList(wkSta).QTbl) _
                               & " WHERE " & Trim(New String(pQList(wkSta).QSql))
            End If
            pRs2 = pCm2.ExecuteReader()
            If pRs2.HasRows Then
                nLast = 0
                While pRs2.Read()
                    nLast = nLast + 1
                    pHanPfNo(CInt(IIf(IsDBNull(pRs2("RN")), 0, pRs2("RN")))) = 1
                End While
                pHanPfCt = nLast
            End If
            pRs2.Close()

            ' Each later criterion is combined with the running selection using the operator
            ' stored on the criterion before it.
            For j = wkSta + 1 To wkEnd
                pSQL = pSQL & " " & New String(pQList(j - 1).QBol) & "(" & New String(pQList(j).QCod) & ") " & Trim(New String(pQList(j).QStr))
                If pQList(j).QHit = pMaxRecord Then
                    pCm2.CommandText = "SELECT Count(*) FROM PDFS01;"
                    pCm2.ExecuteNonQuery()
                    nNoSet = pCm2.ExecuteScalar
                    pCm2.CommandText = "SELECT RN FROM PDFS01;"
                Else
                    ' nNoSet is the number of rows this criterion returns. It sizes iList for the
                    ' AND case, and when it is 0 the whole combine step is skipped, so the
                    ' selection stays as it was.
                    pCm2.CommandText = "SELECT DISTINCT Count(*) FROM " & New String(pQList(j).QTbl) & " WHERE " & Trim(New String(pQList(j).QSql))
                    pCm2.ExecuteNonQuery()
                    nNoSet = pCm2.ExecuteScalar
                    pCm2.CommandText = "SELECT DISTINCT " & New String(pQList(j).QTbl) & ".RN FROM " & New String(pQList(j).QTbl) _
                                   & " WHERE " & Trim(New String(pQList(j).QSql))
                End If
                pRs2 = pCm2.ExecuteReader()
                If nNoSet > 0 Then
                    Select Case Trim(New String(pQList(j - 1).QBol))
                        ' AND keeps only the records found in both sets. They are gathered in
                        ' iList from slot 1, then the flags are cleared and set again from that
                        ' list. For example, a selection of {5, 9, 12} and a result of {9, 12, 20}
                        ' give {9, 12} and a count of 2.
                        Case Is = "AND"
                            nLast = 0
                            ReDim iList(nNoSet)
                            While pRs2.Read()
                                If pHanPfNo(CInt(IIf(IsDBNull(pRs2("RN")), 0, pRs2("RN")))) = 1 Then
                                    nLast = nLast + 1
                                    iList(nLast) = CInt(IIf(IsDBNull(pRs2("RN")), 0, pRs2("RN")))
                                End If
                            End While
                            pHanPfCt = nLast
                            ReDim pHanPfNo(pMaxRecord)
                            iNoList = nLast
                            For k = 1 To iNoList
                                pHanPfNo(iList(k)) = 1
                            Next k
                        ' OR adds each returned record that was not selected yet, and raises the
                        ' count only for those new records.
                        Case Is = "OR"
                            While pRs2.Read()
                                If pHanPfNo(CInt(IIf(IsDBNull(pRs2("RN")), 0, pRs2("RN")))) = 0 Then
                                    pHanPfCt = pHanPfCt + 1
                                    pHanPfNo(CInt(IIf(IsDBNull(pRs2("RN")), 0, pRs2("RN")))) = 1
                                End If
                            End While
                        ' NOT removes each returned record that is currently selected, and lowers
                        ' the count only for the records it clears.
                        Case Is = "NOT"
                            While pRs2.Read()
                                If pHanPfNo(CInt(IIf(IsDBNull(pRs2("RN")), 0, pRs2("RN")))) = 1 Then
                                    pHanPfCt = pHanPfCt - 1
                                    pHanPfNo(CInt(IIf(IsDBNull(pRs2("RN")), 0, pRs2("RN")))) = 0
                                End If
                            End While
                    End Select
                End If
                pRs2.Close()
            Next j
        End If

        ' Normal exit: the cursor and main timer are restored and the status text is cleared
        ' before the connection closes.
        Cursor.Current = Cursors.Default
        frmMain.MainTimer0.Enabled = True

        lblText.Text = ""
        stStrip.Parent.Refresh()
        pRs2 = Nothing
        pCn2.Close()

        Exit Sub

' Error exit: wHanErr makes lstSrch_DoubleClick and cmdOK_Click stop before the results window
' opens.
NoDBase:
        Cursor.Current = Cursors.Default
        frmMain.MainTimer0.Enabled = True
        pCn2.Close()
        wHanErr = True
        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, Me.Text & "  Error")
        Exit Sub

    End Sub
    ''' <summary>
    ''' Evaluates the criteria the same way as subHanPbar, but runs on the shared connection pCn and
    ''' leaves it open. It decides whether to combine by whether the reader has rows, and its AND
    ''' step grows iList one match at a time.
    ''' </summary>
    Private Sub subHanPbar_OLD(ByRef wkSta As Short, ByRef wkEnd As Short)
        Dim SQL As String
        Dim i, j, k, nLast As Integer
        Dim mMink As New System.Data.OleDb.OleDbCommand
        mMink.Connection = pCn
        Dim mRekSet As OleDbDataReader
        Dim nNoSet As Integer = 0
        Dim iNoList, iList() As Integer

        frmMain.MainTimer0.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        On Error GoTo NoDBase
        lblText.Text = "Retrieving from Database ..."
        lblText.TextAlign = ContentAlignment.MiddleLeft
        stStrip.Parent.Refresh()
        pbNoData = 0
        pbNoShow = 0
        pbNoRSet = 0            'Init filter record

        iNoList = 0
        ReDim iList(iNoList)

        pHanPfCt = 0                                                'Clear previous record
        ReDim pHanPfNo(pMaxRecord)

        If wkSta = wkEnd Then
            pSQL = "(" & New String(pQList(wkSta).QCod) & ") " & Trim(New String(pQList(wkSta).QStr))
            If pQList(wkSta).QHit = pMaxRecord Then
                SQL = "SELECT RN FROM PDFS01;"
            Else
                SQL = "SELECT DISTINCT " & New String(pQList(wkSta).QTbl) & ".RN FROM " & New String(pQList(wkSta).QTbl) _
                               & " WHERE (" & Trim(New String(pQList(wkSta).QSql)) & ");"
            End If
            mMink.CommandText = SQL
            mRekSet = mMink.ExecuteReader()
            If mRekSet.HasRows Then
                nLast = 0
                While mRekSet.Read()
                    nLast = nLast + 1
                    pHanPfNo(CInt(IIf(IsDBNull(mRekSet("RN")), 0, mRekSet("RN")))) = 1
                End While
                pHanPfCt = nLast
            End If
            mRekSet.Close()

        Else

            pSQL = "(" & New String(pQList(wkSta).QCod) & ") " & Trim(New String(pQList(wkSta).QStr))
            If pQList(wkSta).QHit = pMaxRecord Then
                SQL = "SELECT RN FROM PDFS01;"
            Else
                SQL = "SELECT DISTINCT " & New String(pQList(wkSta).QTbl) & ".RN FROM " & New String(pQList(wkSta).QTbl) _
                               & " WHERE " & Trim(New String(pQList(wkSta).QSql))
            End If
            mMink.CommandText = SQL
            mRekSet = mMink.ExecuteReader()
            If mRekSet.HasRows Then
                nLast = 0
                While mRekSet.Read()
                    nLast = nLast + 1
                    pHanPfNo(CInt(IIf(IsDBNull(mRekSet("RN")), 0, mRekSet("RN")))) = 1
                End While
                pHanPfCt = nLast
            End If
            mRekSet.Close()

            For j = wkSta + 1 To wkEnd
                pSQL = pSQL & " " & New String(pQList(j - 1).QBol) & "(" & New String(pQList(j).QCod) & ") " & Trim(New String(pQList(j).QStr))
                If pQList(j).QHit = pMaxRecord Then
                    SQL = "SELECT RN FROM PDFS01;"
                Else
                    SQL = "SELECT DISTINCT " & New String(pQList(j).QTbl) & ".RN FROM " & New String(pQList(j).QTbl) _
                                   & " WHERE " & Trim(New String(pQList(j).QSql))
                End If
                mMink.CommandText = SQL
                mRekSet = mMink.ExecuteReader()
                ' When a criterion returns no rows, its combine step is skipped and the selection
                ' stays unchanged.
                If mRekSet.HasRows Then
                    Select Case Trim(New String(pQList(j - 1).QBol))
                        Case Is = "AND"
                            nLast = 0
                            ReDim iList(nLast)
                            While mRekSet.Read()
                                If pHanPfNo(CInt(IIf(IsDBNull(mRekSet("RN")), 0, mRekSet("RN")))) = 1 Then
                                    nLast = nLast + 1
                                    ReDim Preserve iList(nLast)
                                    iList(nLast) = CInt(IIf(IsDBNull(mRekSet("RN")), 0, mRekSet("RN")))
                                End If
                            End While
                            pHanPfCt = nLast
                            ReDim pHanPfNo(pMaxRecord)
                            iNoList = nLast
                            For k = 1 To iNoList
                                pHanPfNo(iList(k)) = 1
                            Next k
                        Case Is = "OR"
                            While mRekSet.Read()
                                If pHanPfNo(CInt(IIf(IsDBNull(mRekSet("RN")), 0, mRekSet("RN")))) = 0 Then
                                    pHanPfCt = pHanPfCt + 1
                                    pHanPfNo(CInt(IIf(IsDBNull(mRekSet("RN")), 0, mRekSet("RN")))) = 1
                                End If
                            End While
                        Case Is = "NOT"
                            While mRekSet.Read()
                                If pHanPfNo(CInt(IIf(IsDBNull(mRekSet("RN")), 0, mRekSet("RN")))) = 1 Then
                                    pHanPfCt = pHanPfCt - 1
                                    pHanPfNo(CInt(IIf(IsDBNull(mRekSet("RN")), 0, mRekSet("RN")))) = 0
                                End If
                            End While
                    End Select
                End If
                mRekSet.Close()
            Next j
        End If

        Cursor.Current = Cursors.Default
        frmMain.MainTimer0.Enabled = True

        stStrip.Parent.Refresh()
        mRekSet = Nothing
        lblText.Text = ""
        Exit Sub

NoDBase:
        Cursor.Current = Cursors.Default
        frmMain.MainTimer0.Enabled = True
        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, Me.Text & "  Error")

        Exit Sub
    End Sub
    ''' <summary>
    ''' Shows the operator options and the delete buttons only while tab 1 is selected; on any other
    ''' tab they are hidden.
    ''' </summary>
    Private Sub tabSearch_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If tabSearch.SelectedIndex = 1 Then
            If fraBool.Visible = False Then fraBool.Visible = True
            If cmdSrchDelAll.Visible = False Then cmdSrchDelAll.Visible = True
            If cmdSrchDel.Visible = False Then cmdSrchDel.Visible = True
        Else
            If fraBool.Visible = True Then fraBool.Visible = False
            If cmdSrchDelAll.Visible = True Then cmdSrchDelAll.Visible = False
            If cmdSrchDel.Visible = True Then cmdSrchDel.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Called for the option that is being unchecked as well as the one being checked, but acts
    ''' only for the one becoming checked. It refills cmbRotation with the same rules Load uses.
    ''' </summary>
    Private Sub OptPrefer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim index As Short

        If sender.Checked Then
            index = CShort(Array.IndexOf(myOptPrefer, sender))

            Me.cmbRotation.Items.Clear()
            ' Index 1 offers rotations 3 to 8 and index 0 offers only 3; pHanMaxR is adjusted to a
            ' value the list can show.
            If index = 1 Then
                If pHanMaxR <= 3 Or pHanMaxR > 8 Then pHanMaxR = 8
                Me.cmbRotation.Items.Add("3")
                Me.cmbRotation.Items.Add("4")
                Me.cmbRotation.Items.Add("5")
                Me.cmbRotation.Items.Add("6")
                Me.cmbRotation.Items.Add("7")
                Me.cmbRotation.Items.Add("8")
                Me.cmbRotation.SelectedIndex = pHanMaxR - 3
            Else
                pHanMaxR = 3
                Me.cmbRotation.Items.Add("3")
                Me.cmbRotation.SelectedIndex = 0
            End If
        End If

    End Sub
    ''' <summary>
    ''' Range-checks a preference box when it loses focus: box 0 must be 0.01 to 0.2 and box 1 must
    ''' be 0 to 7000. Val reads text that is not a number as 0, so that text fails for box 0 and
    ''' passes for box 1.
    ''' </summary>
    Private Sub txtPrefer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim index As Short
        Dim Cancel As Boolean = e.Cancel

        index = CShort(Array.IndexOf(myTxtPrefer, sender))

        Select Case index
            Case Is = 0
                If Val(Trim(myTxtPrefer(index).Text)) < 0.01 Or Val(Trim(myTxtPrefer(index).Text)) > 0.2 Then
                    MsgBox("Enter a numeric value between 0.01 and 0.2")
                    myTxtPrefer(index).Focus()
                    Exit Sub
                End If
            Case Is = 1
                If Val(Trim(myTxtPrefer(index).Text)) < 0 Or Val(Trim(myTxtPrefer(index).Text)) > 7000 Then
                    MsgBox("Enter a numeric value between 0 and 7000")
                    myTxtPrefer(index).Focus()
                    Exit Sub
                End If
        End Select

        ' e.Cancel ends with the value it came in with, so focus can still move on; sub_cmdOK
        ' repeats the same checks before anything is saved.
        e.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Runs the full chain of criteria, or selects every record when there are none, then hands off
    ''' to sub_cmdOK.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim nCnt As Integer
        If pQno > 0 Then                                                'Search prepared
            Call subHanPbar(1, pQno)
            If wHanErr Then Exit Sub
        Else
            ' With no criteria, records 1 to pMaxRecord are all flagged; slot 0 stays 0.
            pHanPfCt = pMaxRecord
            pHanPfNo = New Byte(pMaxRecord) {}
            For nCnt = 1 To pMaxRecord
                pHanPfNo(nCnt) = 1
            Next nCnt
        End If

        Call sub_cmdOK()

    End Sub
    ''' <summary>
    ''' Stores the form's values in the shared preference fields, stopping at the first text box
    ''' that is out of range. It then shows the results window and closes this form.
    ''' </summary>
    Private Sub sub_cmdOK()
        Dim i, j As Integer
        Dim TmpStr As String

        If myOptPrefer(1).Checked = True Then
            ' Item index plus 3 gives the rotation, so item 5 gives 8. A missing selection (-1)
            ' would give 2, which is out of range and becomes 8.
            pHanMaxR = CByte(Me.cmbRotation.SelectedIndex + 3)
            If pHanMaxR < 3 Or pHanMaxR > 8 Then pHanMaxR = 8
        Else
            pHanMaxR = 3
        End If

        ' With Option Strict Off, True <> 0 is True, and CShort(True) is -1. So pHanFink is -1
        ' when the second option is chosen and 0 otherwise, which is the test Load applies.
        pHanFink = CShort((myOptPrefer(1).Checked <> 0))

        If Val(Trim(myTxtPrefer(0).Text)) < 0.01 Or Val(Trim(myTxtPrefer(0).Text)) > 0.2 Then
            MsgBox("Enter a numeric value between 0.01 and 0.2")
            myTxtPrefer(0).Focus()
            Exit Sub
        Else
            ' Adds 0.000005, then truncates to five decimals, which rounds to five places:
            ' 0.12345678 gives Int(12346.178) / 100000 = 0.12346.
            pHanTErr = Int((Val(Trim(myTxtPrefer(0).Text)) + 0.000005) * 100000) / 100000
        End If

        If Val(Trim(myTxtPrefer(1).Text)) < 0 Or Val(Trim(myTxtPrefer(1).Text)) > 7000 Then
            MsgBox("Enter a numeric value between 0 and 7000")
            myTxtPrefer(1).Focus()
            Exit Sub
        Else
            ' Int truncates and 0.5 is added before CShort, which rounds .5 to the nearest even
            ' number: 1234.6 gives 1234.5, which becomes 1234, and 1235.7 gives 1235.5, which
            ' becomes 1236.
            pHanLowG = CShort((Int(Val(Trim(myTxtPrefer(1).Text)) + 0.5)))
        End If

        ' Unchecked is stored as 1 and checked as 0, the reverse of the conversion Load applies.
        If Me.chkWeightD.CheckState = CInt(System.Windows.Forms.CheckState.Unchecked) Then
            pHanWDsp = 1
        Else
            pHanWDsp = 0
        End If


        TmpStr = "GOM Results"
        j = 11
        i = AnyFormsLeft(TmpStr, j)
        ' When AnyFormsLeft returns -1 for the caption text and length given, the existing results
        ' window is closed before Show is called.
        If i = -1 Then
            frmHanawalt.Close()
        End If

        frmHanawalt.Show()
        ' A positive pPBarFlg after Show makes the results window close again at once.
        If pPBarFlg > 0 Then
            frmHanawalt.Close()
        End If
        Me.Close()

    End Sub
    ''' <summary>
    ''' Handles tab clicks with the same rule as tabSearch_ClickEvent: the operator options and
    ''' delete buttons show only on tab 1.
    ''' </summary>
    Private Sub tabSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSearch.Click

        If tabSearch.SelectedIndex = 1 Then
            If fraBool.Visible = False Then fraBool.Visible = True
            If cmdSrchDelAll.Visible = False Then cmdSrchDelAll.Visible = True
            If cmdSrchDel.Visible = False Then cmdSrchDel.Visible = True
        Else
            If fraBool.Visible = True Then fraBool.Visible = False
            If cmdSrchDelAll.Visible = True Then cmdSrchDelAll.Visible = False
            If cmdSrchDel.Visible = True Then cmdSrchDel.Visible = False
        End If

    End Sub
End Class
