Option Strict Off
Option Explicit On
Partial Friend Class frmElement
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Label that shows the accumulated element search text. CmdE_Click copies the whole of
    ''' gElement into it after each click that maps to a symbol. A click that reaches Case Else
    ''' returns before that copy, so the label keeps its previous text. frmElement_MouseMove clears
    ''' the four detail labels but not this one, so the selection stays on screen when the pointer
    ''' leaves the buttons.
    ''' </summary>
    Public WithEvents lblSelect As System.Windows.Forms.Label

    ''' <summary>
    ''' Click handler for the buttons in myCmdE. It has no Handles clause, so it must be attached to
    ''' each button with AddHandler. The sender has to be one of the array's elements for its index
    ''' to be found.
    ''' </summary>
    Private Sub CmdE_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        ' A button's position in myCmdE is used directly as the atomic number, so element N must
        ' sit at index N. IndexOf returns -1 for a sender that is not in the array, and the Case
        ' Else below drops that case.
        Dim Index As Short = Array.IndexOf(myCmdE, sender)

        ' Holds the symbol chosen by the Select below. Every path that gets past the Select has
        ' set it, because the one branch that sets nothing is Case Else, and that branch leaves
        ' the method.
        Dim ElementSymbol As String
        ' This empty start value never reaches gElement. It only gives the variable a defined
        ' value before the Select runs.
        ElementSymbol = ""
        ' Each symbol here must match the lblHead text for the same index in CmdE_MouseMove.
        ' Otherwise the symbol shown on hover and the one added to the search will differ.
        Select Case Index
            ' The cases run without gaps from 1 to 84 and then from 88 to 99. For example, a click
            ' on the button at index 26 gives "Fe". If Or is checked and gElement holds "And C",
            ' gElement becomes "And C, Or Fe".
            Case 1
                ElementSymbol = "H"
            Case 2
                ElementSymbol = "He"
            Case 3
                ElementSymbol = "Li"
            Case 4
                ElementSymbol = "Be"
            Case 5
                ElementSymbol = "B"
            Case 6
                ElementSymbol = "C"
            Case 7
                ElementSymbol = "N"
            Case 8
                ElementSymbol = "O"
            Case 9
                ElementSymbol = "F"
            Case 10
                ElementSymbol = "Ne"
            Case 11
                ElementSymbol = "Na"
            Case 12
                ElementSymbol = "Mg"
            Case 13
                ElementSymbol = "Al"
            Case 14
                ElementSymbol = "Si"
            Case 15
                ElementSymbol = "P"
            Case 16
                ElementSymbol = "S"
            Case 17
                ElementSymbol = "Cl"
            Case 18
                ElementSymbol = "Ar"
            Case 19
                ElementSymbol = "K"
            Case 20
                ElementSymbol = "Ca"
            Case 21
                ElementSymbol = "Sc"
            Case 22
                ElementSymbol = "Ti"
            Case 23
                ElementSymbol = "V"
            Case 24
                ElementSymbol = "Cr"
            Case 25
                ElementSymbol = "Mn"
            Case 26
                ElementSymbol = "Fe"
            Case 27
                ElementSymbol = "Co"
            Case 28
                ElementSymbol = "Ni"
            Case 29
                ElementSymbol = "Cu"
            Case 30
                ElementSymbol = "Zn"
            Case 31
                ElementSymbol = "Ga"
            Case 32
                ElementSymbol = "Ge"
            Case 33
                ElementSymbol = "As"
            Case 34
                ElementSymbol = "Se"
            Case 35
                ElementSymbol = "Br"
            Case 36
                ElementSymbol = "Kr"
            Case 37
                ElementSymbol = "Rb"
            Case 38
                ElementSymbol = "Sr"
            Case 39
                ElementSymbol = "Y"
            Case 40
                ElementSymbol = "Zr"
            Case 41
                ElementSymbol = "Nb"
            Case 42
                ElementSymbol = "Mo"
            Case 43
                ElementSymbol = "Tc"
            Case 44
                ElementSymbol = "Ru"
            Case 45
                ElementSymbol = "Rh"
            Case 46
                ElementSymbol = "Pd"
            Case 47
                ElementSymbol = "Ag"
            Case 48
                ElementSymbol = "Cd"
            Case 49
                ElementSymbol = "In"
            Case 50
                ElementSymbol = "Sn"
            Case 51
                ElementSymbol = "Sb"
            Case 52
                ElementSymbol = "Te"
            Case 53
                ElementSymbol = "I"
            Case 54
                ElementSymbol = "Xe"
            Case 55
                ElementSymbol = "Cs"
            Case 56
                ElementSymbol = "Ba"
            Case 57
                ElementSymbol = "La"
            Case 58
                ElementSymbol = "Ce"
            Case 59
                ElementSymbol = "Pr"
            Case 60
                ElementSymbol = "Nd"
            Case 61
                ElementSymbol = "Pm"
            Case 62
                ElementSymbol = "Sm"
            Case 63
                ElementSymbol = "Eu"
            Case 64
                ElementSymbol = "Gd"
            Case 65
                ElementSymbol = "Tb"
            Case 66
                ElementSymbol = "Dy"
            Case 67
                ElementSymbol = "Ho"
            Case 68
                ElementSymbol = "Er"
            Case 69
                ElementSymbol = "Tm"
            Case 70
                ElementSymbol = "Yb"
            Case 71
                ElementSymbol = "Lu"
            Case 72
                ElementSymbol = "Hf"
            Case 73
                ElementSymbol = "Ta"
            Case 74
                ElementSymbol = "W"
            Case 75
                ElementSymbol = "Re"
            Case 76
                ElementSymbol = "Os"
            Case 77
                ElementSymbol = "Ir"
            Case 78
                ElementSymbol = "Pt"
            Case 79
                ElementSymbol = "Au"
            Case 80
                ElementSymbol = "Hg"
            Case 81
                ElementSymbol = "Tl"
            Case 82
                ElementSymbol = "Pb"
            Case 83
                ElementSymbol = "Bi"
            Case 84
                ElementSymbol = "Po"
            ' Case 88 follows directly after 84. There is no case for 85, 86 or 87, so those
            ' indexes fall to Case Else and a click on them changes nothing. This matches the No
            ' Entry text that CmdE_MouseMove shows for them.
            Case 88
                ElementSymbol = "Ra"
            Case 89
                ElementSymbol = "Ac"
            Case 90
                ElementSymbol = "Th"
            Case 91
                ElementSymbol = "Pa"
            Case 92
                ElementSymbol = "U"
            Case 93
                ElementSymbol = "Np"
            Case 94
                ElementSymbol = "Pu"
            Case 95
                ElementSymbol = "Am"
            Case 96
                ElementSymbol = "Cm"
            Case 97
                ElementSymbol = "Bk"
            Case 98
                ElementSymbol = "Cf"
            ' Index 99 is the last one with a symbol. From 100 upward, every click falls to Case
            ' Else, including the two series placeholders.
            Case 99
                ElementSymbol = "Es"
            ' This branch runs for index -1 and 0, for 85 to 87, for 100 and above, and for the
            ' series placeholders 119 and 120. Clicking any of those buttons leaves gElement and
            ' lblSelect untouched.
            Case Else
                ' Leaving here also skips the radio button checks below. So mySrchBool keeps the
                ' value stored by the last accepted click, along with the unchanged gElement and
                ' lblSelect.
                Exit Sub
        End Select


        ' Radio buttons 0, 1 and 2 stand for And, Or and Not. If none is checked, nothing is
        ' appended, but lblSelect is still refreshed from gElement.
        If myOptElementBool(0).Checked Then
            ' mySrchBool holds only the operator of the latest click: 0 for And, 1 for Or, 2 for
            ' Not.
            mySrchBool = 0
            ' The first entry gets no leading separator, and later ones are joined with ", ". For
            ' example, And on C and then Not on O gives "And C, Not O". Because of Trim, a blank
            ' or whitespace-only gElement counts as empty and is replaced. The same element can be
            ' added more than once.
            gElement = IIf(Trim(gElement) = "", "And " & ElementSymbol, gElement & ", And " & ElementSymbol)
        ElseIf myOptElementBool(1).Checked Then
            ' The operator codes match the radio button indexes, so mySrchBool always equals the
            ' index of the button that was checked for this click.
            mySrchBool = 1
            ' This uses the same joining rule as the And branch, with "Or " as the prefix. For
            ' example, if gElement holds only three spaces, Trim makes it empty, so a click on
            ' index 11 gives "Or Na" instead of appending to the spaces.
            gElement = IIf(Trim(gElement) = "", "Or " & ElementSymbol, gElement & ", Or " & ElementSymbol)
        ElseIf myOptElementBool(2).Checked Then
            ' The checks form an ElseIf chain in the order 0, 1, 2. At most one branch runs per
            ' click, and the first checked button in that order decides the operator.
            mySrchBool = 2
            ' IIf evaluates both the empty-case string and the append-case string before it picks
            ' one. Both are plain concatenations, so building the unused one has no side effect.
            ' Starting from "And C, Or Fe", Not on index 8 gives "And C, Or Fe, Not O".
            gElement = IIf(Trim(gElement) = "", "Not " & ElementSymbol, gElement & ", Not " & ElementSymbol)
        End If
        ' Shows the whole accumulated list, not just the symbol added by this click.
        lblSelect.Text = gElement

    End Sub

    ''' <summary>
    ''' Hover handler for the buttons in myCmdE. It shows number, symbol, mass and name for the
    ''' hovered index, and needs the same AddHandler wiring and array layout as CmdE_Click.
    ''' </summary>
    Private Sub CmdE_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Keys.Shift, Keys.Control and Keys.Alt are &H10000, &H20000 and &H40000, so dividing by
        ' &H10000 gives 1, 2 and 4, or their sum for combinations. For example, Shift+Ctrl gives
        ' 3.
        Dim Shift As Short = (Control.ModifierKeys \ &H10000)
        ' MouseButtons.Left, Right and Middle are &H100000, &H200000 and &H400000, so this
        ' division maps them to 1, 2 and 4. With no button pressed the result is 0.
        Dim Button As Short = (e.Button \ &H100000)
        ' Pixel coordinates are scaled by PTWPerPXX and PTWPerPXY.
        Dim X As Single = PTWPerPXX * e.X
        ' MouseMove reports coordinates in the client area of the control that raised the event.
        ' So e.X and e.Y here are measured from the hovered button's top-left corner, not from the
        ' form's.
        Dim Y As Single = PTWPerPXY * e.Y

        ' Index is assigned to lblNo.Text just below. Option Strict Off lets that Short turn into
        ' text implicitly, so index 26 shows as "26". A sender that is not in myCmdE gives -1, and
        ' neither -1 nor 0 has a case in the Select. In that case lblNo shows the number, while
        ' lblHead, lblMass and lblName keep the text of the previous hover.
        Dim Index As Short = Array.IndexOf(myCmdE, sender)

        ' This is set before the Select so that the No Entry cases can blank it and the series
        ' placeholders can replace it with a range.
        lblNo.Text = Index
        ' Blue is set on every hover, and no case below changes it. Real elements, No Entry cells
        ' and the two series placeholders are therefore all drawn in blue. frmElement_MouseMove
        ' does not change the colour either.
        lblHead.ForeColor = System.Drawing.Color.Blue
        ' The large bold font is restored on every hover because the No Entry cases shrink lblHead
        ' to 12 points. Without this line, the next real element would be drawn in the small font.
        lblHead.Font = New System.Drawing.Font("Times New Roman", 21.75!, System.Drawing.FontStyle.Bold)
        ' Each real element case writes lblHead, lblMass and lblName and leaves lblNo at the index
        ' set above. Only the No Entry cases and the two series cases also overwrite lblNo. There
        ' is no Case Else, so an index outside 1 to 120 updates only lblNo, the colour and the
        ' font.
        Select Case Index
            Case 1
                lblHead.Text = "H"
                ' Masses are kept as text so trailing zeros such as "24.3050" and "83.80" display
                ' as written. Converting them to numbers would drop those digits.
                lblMass.Text = "1.00794"
                ' Element names are written only in this method. CmdE_Click works with the symbol
                ' alone, so changing a name affects the hover display and nothing that is added to
                ' the search.
                lblName.Text = "Hydrogen"
            Case 2
                lblHead.Text = "He"
                lblMass.Text = "4.002602"
                lblName.Text = "Helium"
            Case 3
                lblHead.Text = "Li"
                lblMass.Text = "6.941"
                lblName.Text = "Lithium"
            Case 4
                lblHead.Text = "Be"
                lblMass.Text = "9.012182"
                lblName.Text = "Beryllium"
            Case 5
                lblHead.Text = "B"
                lblMass.Text = "10.811"
                lblName.Text = "Boron"
            Case 6
                lblHead.Text = "C"
                lblMass.Text = "12.011"
                lblName.Text = "Carbon"
            Case 7
                lblHead.Text = "N"
                lblMass.Text = "14.00674"
                lblName.Text = "Nitrogen"
            Case 8
                lblHead.Text = "O"
                lblMass.Text = "15.9994"
                lblName.Text = "Oxygen"
            Case 9
                lblHead.Text = "F"
                lblMass.Text = "18.9984032"
                lblName.Text = "Fluorine"
            Case 10
                lblHead.Text = "Ne"
                lblMass.Text = "20.1797"
                lblName.Text = "Neon"
            Case 11
                lblHead.Text = "Na"
                lblMass.Text = "22.989768"
                lblName.Text = "Sodium"
            Case 12
                lblHead.Text = "Mg"
                lblMass.Text = "24.3050"
                lblName.Text = "Magnesium"
            Case 13
                lblHead.Text = "Al"
                lblMass.Text = "26.981539"
                lblName.Text = "Aluminum"
            Case 14
                lblHead.Text = "Si"
                lblMass.Text = "28.0855"
                lblName.Text = "Silicon"
            Case 15
                lblHead.Text = "P"
                lblMass.Text = "30.973762"
                lblName.Text = "Phosphorus"
            Case 16
                lblHead.Text = "S"
                lblMass.Text = "32.066"
                lblName.Text = "Sulfur"
            Case 17
                lblHead.Text = "Cl"
                lblMass.Text = "35.4527"
                lblName.Text = "Chlorine"
            Case 18
                lblHead.Text = "Ar"
                lblMass.Text = "39.948"
                lblName.Text = "Argon"
            Case 19
                lblHead.Text = "K"
                lblMass.Text = "39.0983"
                lblName.Text = "Potassium"
            Case 20
                lblHead.Text = "Ca"
                lblMass.Text = "40.078"
                lblName.Text = "Calcium"
            Case 21
                lblHead.Text = "Sc"
                lblMass.Text = "44.955910"
                lblName.Text = "Scandium"
            Case 22
                lblHead.Text = "Ti"
                lblMass.Text = "47.88"
                lblName.Text = "Titanium"
            Case 23
                lblHead.Text = "V"
                lblMass.Text = "50.9415"
                lblName.Text = "Vanadium"
            Case 24
                lblHead.Text = "Cr"
                lblMass.Text = "51.9961"
                lblName.Text = "Chromium"
            Case 25
                lblHead.Text = "Mn"
                lblMass.Text = "54.93805"
                lblName.Text = "Manganese"
            Case 26
                lblHead.Text = "Fe"
                lblMass.Text = "55.847"
                lblName.Text = "Iron"
            Case 27
                lblHead.Text = "Co"
                lblMass.Text = "58.93320"
                lblName.Text = "Cobalt"
            Case 28
                lblHead.Text = "Ni"
                lblMass.Text = "58.69"
                lblName.Text = "Nickel"
            Case 29
                lblHead.Text = "Cu"
                lblMass.Text = "63.546"
                lblName.Text = "Copper"
            Case 30
                lblHead.Text = "Zn"
                lblMass.Text = "65.39"
                lblName.Text = "Zinc"
            Case 31
                lblHead.Text = "Ga"
                lblMass.Text = "69.723"
                lblName.Text = "Gallium"
            Case 32
                lblHead.Text = "Ge"
                lblMass.Text = "72.61"
                lblName.Text = "Germanium"
            Case 33
                lblHead.Text = "As"
                lblMass.Text = "74.92159"
                lblName.Text = "Arsenic"
            Case 34
                lblHead.Text = "Se"
                lblMass.Text = "78.96"
                lblName.Text = "Selenium"
            Case 35
                lblHead.Text = "Br"
                lblMass.Text = "79.904"
                lblName.Text = "Bromine"
            Case 36
                lblHead.Text = "Kr"
                lblMass.Text = "83.80"
                lblName.Text = "Krypton"
            Case 37
                lblHead.Text = "Rb"
                lblMass.Text = "85.4678"
                lblName.Text = "Rubidium"
            Case 38
                lblHead.Text = "Sr"
                lblMass.Text = "87.62"
                lblName.Text = "Strontium"
            Case 39
                lblHead.Text = "Y"
                lblMass.Text = "88.90585"
                lblName.Text = "Yttrium"
            Case 40
                lblHead.Text = "Zr"
                lblMass.Text = "91.224"
                lblName.Text = "Zirconium"
            Case 41
                lblHead.Text = "Nb"
                lblMass.Text = "92.90638"
                lblName.Text = "Niobium"
            Case 42
                lblHead.Text = "Mo"
                lblMass.Text = "95.94"
                lblName.Text = "Molybdenum"
            Case 43
                lblHead.Text = "Tc"
                lblMass.Text = "98.9062"
                lblName.Text = "Technetium"
            Case 44
                lblHead.Text = "Ru"
                lblMass.Text = "101.07"
                lblName.Text = "Ruthenium"
            Case 45
                lblHead.Text = "Rh"
                lblMass.Text = "102.90550"
                lblName.Text = "Rhodium"
            Case 46
                lblHead.Text = "Pd"
                lblMass.Text = "106.42"
                lblName.Text = "Palladium"
            Case 47
                lblHead.Text = "Ag"
                lblMass.Text = "107.8682"
                lblName.Text = "Silver"
            Case 48
                lblHead.Text = "Cd"
                lblMass.Text = "112.411"
                lblName.Text = "Cadmium"
            Case 49
                lblHead.Text = "In"
                lblMass.Text = "114.82"
                lblName.Text = "Indium"
            Case 50
                lblHead.Text = "Sn"
                lblMass.Text = "118.710"
                lblName.Text = "Tin"
            Case 51
                lblHead.Text = "Sb"
                lblMass.Text = "121.75"
                lblName.Text = "Antimony"
            Case 52
                lblHead.Text = "Te"
                lblMass.Text = "127.60"
                lblName.Text = "Tellurium"
            Case 53
                lblHead.Text = "I"
                lblMass.Text = "126.90447"
                lblName.Text = "Iodine"
            Case 54
                lblHead.Text = "Xe"
                lblMass.Text = "131.29"
                lblName.Text = "Xenon"
            Case 55
                lblHead.Text = "Cs"
                lblMass.Text = "132.90543"
                lblName.Text = "Cesium"
            Case 56
                lblHead.Text = "Ba"
                lblMass.Text = "137.327"
                lblName.Text = "Barium"
            Case 57
                lblHead.Text = "La"
                lblMass.Text = "138.9055"
                lblName.Text = "Lanthanum"
            Case 58
                lblHead.Text = "Ce"
                lblMass.Text = "140.115"
                lblName.Text = "Cerium"
            Case 59
                lblHead.Text = "Pr"
                lblMass.Text = "140.90765"
                lblName.Text = "Praseodymium"
            Case 60
                lblHead.Text = "Nd"
                lblMass.Text = "144.24"
                lblName.Text = "Neodymium"
            Case 61
                lblHead.Text = "Pm"
                ' Mass text is not limited to digits and a decimal point, and this value includes
                ' parentheses. Nothing in the form parses lblMass, so any string is displayed
                ' exactly as written.
                lblMass.Text = "(145)"
                lblName.Text = "Promethium"
            Case 62
                lblHead.Text = "Sm"
                lblMass.Text = "150.36"
                lblName.Text = "Samarium"
            Case 63
                lblHead.Text = "Eu"
                lblMass.Text = "151.965"
                lblName.Text = "Europium"
            Case 64
                lblHead.Text = "Gd"
                lblMass.Text = "157.25"
                lblName.Text = "Gadolinium"
            Case 65
                lblHead.Text = "Tb"
                lblMass.Text = "158.92534"
                lblName.Text = "Terbium"
            Case 66
                lblHead.Text = "Dy"
                lblMass.Text = "162.50"
                lblName.Text = "Dysprosium"
            Case 67
                lblHead.Text = "Ho"
                lblMass.Text = "164.93032"
                lblName.Text = "Holmium"
            Case 68
                lblHead.Text = "Er"
                lblMass.Text = "167.26"
                lblName.Text = "Erbium"
            Case 69
                lblHead.Text = "Tm"
                lblMass.Text = "168.93421"
                lblName.Text = "Thulium"
            Case 70
                lblHead.Text = "Yb"
                lblMass.Text = "173.04"
                lblName.Text = "Ytterbium"
            Case 71
                lblHead.Text = "Lu"
                lblMass.Text = "174.967"
                lblName.Text = "Lutetium"
            Case 72
                lblHead.Text = "Hf"
                lblMass.Text = "178.49"
                lblName.Text = "Hafnium"
            Case 73
                lblHead.Text = "Ta"
                lblMass.Text = "180.9479"
                lblName.Text = "Tantalum"
            Case 74
                lblHead.Text = "W"
                lblMass.Text = "183.85"
                lblName.Text = "Tungusten"
            Case 75
                lblHead.Text = "Re"
                lblMass.Text = "186.207"
                lblName.Text = "Rhenium"
            Case 76
                lblHead.Text = "Os"
                lblMass.Text = "190.2"
                lblName.Text = "Osmium"
            Case 77
                lblHead.Text = "Ir"
                lblMass.Text = "192.22"
                lblName.Text = "Iridium"
            Case 78
                lblHead.Text = "Pt"
                lblMass.Text = "195.08"
                lblName.Text = "Platinum"
            Case 79
                lblHead.Text = "Au"
                lblMass.Text = "196.96654"
                lblName.Text = "Gold"
            Case 80
                lblHead.Text = "Hg"
                lblMass.Text = "200.59"
                lblName.Text = "Mercury"
            Case 81
                lblHead.Text = "Tl"
                lblMass.Text = "204.3833"
                lblName.Text = "Thallium"
            Case 82
                lblHead.Text = "Pb"
                lblMass.Text = "207.2"
                lblName.Text = "Lead"
            Case 83
                lblHead.Text = "Bi"
                lblMass.Text = "208.98037"
                lblName.Text = "Bismuth"
            Case 84
                lblHead.Text = "Po"
                lblMass.Text = "209"
                lblName.Text = "Polonium"
            Case 85
                ' Indexes 85 to 87 and 100 to 118 show "No Entry" with a blank number. CmdE_Click
                ' has no case for them either, so they can be hovered but never added to the
                ' search.
                lblNo.Text = ""
                ' Each No Entry case builds a new 12-point Font, replacing the 21.75-point one
                ' assigned before the Select. The small size stays until the next button hover,
                ' whose shared setup restores the large font before the Select runs.
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 86
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 87
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 88
                ' From 88 onward, real elements resume, and lblNo again shows the index set before
                ' the Select, for example "88". Only the No Entry and series cases overwrite it.
                lblHead.Text = "Ra"
                lblMass.Text = "226.0254"
                lblName.Text = "Radium"
            Case 89
                lblHead.Text = "Ac"
                lblMass.Text = "227.0278"
                lblName.Text = "Actinium"
            Case 90
                lblHead.Text = "Th"
                lblMass.Text = "232.0381"
                lblName.Text = "Thorium"
            Case 91
                lblHead.Text = "Pa"
                lblMass.Text = "231.03588"
                lblName.Text = "Protactinium"
            Case 92
                lblHead.Text = "U"
                lblMass.Text = "238.0289"
                lblName.Text = "Uranium"
            Case 93
                lblHead.Text = "Np"
                lblMass.Text = "237.0482"
                lblName.Text = "Neptunium"
            Case 94
                lblHead.Text = "Pu"
                lblMass.Text = "244.0642"
                lblName.Text = "Plutonium"
            Case 95
                lblHead.Text = "Am"
                lblMass.Text = "243.0614"
                lblName.Text = "Americium"
            Case 96
                lblHead.Text = "Cm"
                lblMass.Text = "247.0703"
                lblName.Text = "Curium"
            Case 97
                lblHead.Text = "Bk"
                lblMass.Text = "247.0703"
                lblName.Text = "Berkelium"
            Case 98
                lblHead.Text = "Cf"
                lblMass.Text = "251.0796"
                lblName.Text = "Californium"
            Case 99
                lblHead.Text = "Es"
                lblMass.Text = "252.083"
                lblName.Text = "Einsteinium"
            ' Indexes 100 to 118 repeat the body of cases 85 to 87 line for line, giving 22 No
            ' Entry branches in all. A change to how No Entry looks must be made in every one of
            ' them, or some cells will look different from the others.
            Case 100
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 101
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 102
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 103
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 104
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 105
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 106
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 107
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 108
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 109
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 110
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 111
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 112
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 113
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 114
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 115
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 116
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 117
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            Case 118
                lblNo.Text = ""
                lblHead.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
                lblHead.Text = "No Entry"
                lblMass.Text = ""
                lblName.Text = ""
            ' This case can be reached only if myCmdE has a position 119, so the array needs at
            ' least 120 elements. Case 120 needs at least 121 for the same reason.
            Case 119
                ' Indexes 119 and 120 stand for the lanthanoid and actinoid series. lblNo shows
                ' the range of atomic numbers the series covers, and lblHead keeps the large font
                ' but has empty text.
                lblNo.Text = "57-71"
                ' Unlike the No Entry cases, these two leave the font alone, so lblHead stays at
                ' the 21.75 points set before the Select. Its text is cleared so that no symbol
                ' from the previous hover remains, and lblName carries the series name instead.
                lblHead.Text = ""
                lblMass.Text = ""
                lblName.Text = "lanthanoid"
            Case 120
                ' CmdE_Click has no case for 119 or 120, so clicking a series placeholder adds
                ' nothing to gElement. Elements 57 to 71 and 89 to 99 can be added only through
                ' their own buttons.
                lblNo.Text = "89-103"
                lblHead.Text = ""
                lblMass.Text = ""
                lblName.Text = "actinoid"

        End Select


    End Sub


    ''' <summary>
    ''' Windows Forms sends MouseMove to the control under the pointer, so this handler runs only
    ''' over the bare form surface. It blanks the labels once the pointer leaves the element
    ''' buttons. It does not reset the font, so a 12-point No Entry font stays on lblHead until the
    ''' next button hover restores it.
    ''' </summary>
    Private Sub frmElement_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        ' Same modifier and button flag mapping as in CmdE_MouseMove.
        Dim Button As Short = (eventArgs.Button \ &H100000)
        ' This uses the same division as the hover handler. For Alt alone it gives &H40000 \
        ' &H10000 = 4, and with no modifier held the result is 0.
        Dim Shift As Short = (Control.ModifierKeys \ &H10000)
        ' The form raised this event, so eventArgs.X and eventArgs.Y are measured from the form's
        ' client area rather than from a button.
        Dim X As Single = PTWPerPXX * eventArgs.X
        Dim Y As Single = PTWPerPXY * eventArgs.Y

        ' All four detail labels are cleared on every move over the bare form, not only on the
        ' first one after leaving a button. lblHead keeps its blue colour, and lblSelect is left
        ' alone, so the accumulated search text stays visible.
        lblNo.Text = ""
        lblHead.Text = ""
        lblMass.Text = ""
        lblName.Text = ""

    End Sub

End Class
