' A form with a grid of element buttons, eight group buttons, three command buttons and three
' option buttons, used to build a text selection in gElement. Load gathers the designer controls
' into index arrays, attaches shared Click and MouseMove handlers, colours each element button to
' match a group button, and restores the last operator from mySrchBool. Each group click appends
' the group name with an And, Or or Not prefix to gElement and echoes it in lblSelect. The command
' buttons clear gElement, close the form, or both. Hovering a group button shows its name in
' lblHead, tinted with the group's colour.
Partial Friend Class frmElement
	Inherits System.Windows.Forms.Form

	Private Sub frmElement_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
		
		' One Short counter serves all three wiring loops; the largest bound it reaches is 120,
		' well inside the Short range.
		Dim myCount As Short
		
		' ReDim takes upper bounds, so these arrays hold 3, 3, 8 and 121 slots. They are rebuilt
		' on every load and must be filled before any handler calls Array.IndexOf on them.
		ReDim myOptElementBool(2)
		ReDim myCmdElement(2)
		ReDim myCmdEGroup(7)
		' Slot 0 of myCmdE is never assigned and stays Nothing. Buttons fill slots 1 to 120, so a
		' button's slot equals the number in its control name; for example, cmdE057 sits at 57.
		ReDim myCmdE(120)
		
		' The option slots carry meaning: 0, 1 and 2 give the And, Or and Not prefixes in
		' CmdEGroup_Click. They are also the values stored in mySrchBool and read back at the end
		' of this method.
		myOptElementBool(0) = optElementBool0
		myOptElementBool(1) = optElementBool1
		myOptElementBool(2) = optElementBool2
		
		
		' CmdElement_Click picks its action from the slot alone. Swapping these assignments swaps
		' which button clears the selection and which closes the form.
		myCmdElement(0) = cmdElement0
		myCmdElement(1) = cmdElement1
		myCmdElement(2) = cmdElement2
		
		' The group slot order is shared by three places: the colour blocks below, the name list
		' in CmdEGroup_Click and the header text in CmdEGroup_MouseMove. All three must stay in
		' step.
		myCmdEGroup(0) = cmdEGroup0
		myCmdEGroup(1) = cmdEGroup1
		myCmdEGroup(2) = cmdEGroup2
		myCmdEGroup(3) = cmdEGroup3
		myCmdEGroup(4) = cmdEGroup4
		myCmdEGroup(5) = cmdEGroup5
		myCmdEGroup(6) = cmdEGroup6
		myCmdEGroup(7) = cmdEGroup7
		
		' The blank lines split the assignments into runs of twenty by slot number; the runs carry
		' no meaning in code.
		myCmdE(1) = cmdE001
		myCmdE(2) = cmdE002
		myCmdE(3) = cmdE003
		myCmdE(4) = cmdE004
		myCmdE(5) = cmdE005
		myCmdE(6) = cmdE006
		myCmdE(7) = cmdE007
		myCmdE(8) = cmdE008
		myCmdE(9) = cmdE009
		myCmdE(10) = cmdE010
		myCmdE(11) = cmdE011
		myCmdE(12) = cmdE012
		myCmdE(13) = cmdE013
		myCmdE(14) = cmdE014
		myCmdE(15) = cmdE015
		myCmdE(16) = cmdE016
		myCmdE(17) = cmdE017
		myCmdE(18) = cmdE018
		myCmdE(19) = cmdE019
		
		myCmdE(20) = cmdE020
		myCmdE(21) = cmdE021
		myCmdE(22) = cmdE022
		myCmdE(23) = cmdE023
		myCmdE(24) = cmdE024
		myCmdE(25) = cmdE025
		myCmdE(26) = cmdE026
		myCmdE(27) = cmdE027
		myCmdE(28) = cmdE028
		myCmdE(29) = cmdE029
		myCmdE(30) = cmdE030
		myCmdE(31) = cmdE031
		myCmdE(32) = cmdE032
		myCmdE(33) = cmdE033
		myCmdE(34) = cmdE034
		myCmdE(35) = cmdE035
		myCmdE(36) = cmdE036
		myCmdE(37) = cmdE037
		myCmdE(38) = cmdE038
		myCmdE(39) = cmdE039
		
		myCmdE(40) = cmdE040
		myCmdE(41) = cmdE041
		myCmdE(42) = cmdE042
		myCmdE(43) = cmdE043
		myCmdE(44) = cmdE044
		myCmdE(45) = cmdE045
		myCmdE(46) = cmdE046
		myCmdE(47) = cmdE047
		myCmdE(48) = cmdE048
		myCmdE(49) = cmdE049
		myCmdE(50) = cmdE050
		myCmdE(51) = cmdE051
		myCmdE(52) = cmdE052
		myCmdE(53) = cmdE053
		myCmdE(54) = cmdE054
		myCmdE(55) = cmdE055
		myCmdE(56) = cmdE056
		myCmdE(57) = cmdE057
		myCmdE(58) = cmdE058
		myCmdE(59) = cmdE059

		myCmdE(60) = cmdE060
		myCmdE(61) = cmdE061
		myCmdE(62) = cmdE062
		myCmdE(63) = cmdE063
		myCmdE(64) = cmdE064
		myCmdE(65) = cmdE065
		myCmdE(66) = cmdE066
		myCmdE(67) = cmdE067
		myCmdE(68) = cmdE068
		myCmdE(69) = cmdE069
		myCmdE(70) = cmdE070
		myCmdE(71) = cmdE071
		myCmdE(72) = cmdE072
		myCmdE(73) = cmdE073
		myCmdE(74) = cmdE074
		myCmdE(75) = cmdE075
		myCmdE(76) = cmdE076
		myCmdE(77) = cmdE077
		myCmdE(78) = cmdE078
		myCmdE(79) = cmdE079

		myCmdE(80) = cmdE080
		myCmdE(81) = cmdE081
		myCmdE(82) = cmdE082
		myCmdE(83) = cmdE083
		myCmdE(84) = cmdE084
		myCmdE(85) = cmdE085
		myCmdE(86) = cmdE086
		myCmdE(87) = cmdE087
		myCmdE(88) = cmdE088
		myCmdE(89) = cmdE089
		myCmdE(90) = cmdE090
		myCmdE(91) = cmdE091
		myCmdE(92) = cmdE092
		myCmdE(93) = cmdE093
		myCmdE(94) = cmdE094
		myCmdE(95) = cmdE095
		myCmdE(96) = cmdE096
		myCmdE(97) = cmdE097
		myCmdE(98) = cmdE098
		myCmdE(99) = cmdE099

		myCmdE(100) = cmdE100
		myCmdE(101) = cmdE101
		myCmdE(102) = cmdE102
		myCmdE(103) = cmdE103
		myCmdE(104) = cmdE104
		myCmdE(105) = cmdE105
		myCmdE(106) = cmdE106
		myCmdE(107) = cmdE107
		myCmdE(108) = cmdE108
		myCmdE(109) = cmdE109
		myCmdE(110) = cmdE110
		myCmdE(111) = cmdE111
		myCmdE(112) = cmdE112
		myCmdE(113) = cmdE113
		myCmdE(114) = cmdE114
		myCmdE(115) = cmdE115
		myCmdE(116) = cmdE116
		myCmdE(117) = cmdE117
		myCmdE(118) = cmdE118
		myCmdE(119) = cmdE119
		myCmdE(120) = cmdE120
		
		' Handlers are attached here rather than with Handles clauses, so one method serves each
		' array. The Nothing test skips an unassigned slot instead of throwing on AddHandler.
		For myCount = 0 To 2
			If Not (myCmdElement(myCount) Is Nothing) Then
				' Only Click is wired for the command buttons; they get no MouseMove handler.
				AddHandler myCmdElement(myCount).Click, AddressOf CmdElement_Click
			End If
		Next myCount
		
		' Length - 1 is 7 here, so all eight group buttons get both handlers.
		For myCount = 0 To myCmdEGroup.Length - 1
			If Not (myCmdEGroup(myCount) Is Nothing) Then
				AddHandler myCmdEGroup(myCount).Click, AddressOf CmdEGroup_Click
				AddHandler myCmdEGroup(myCount).MouseMove, AddressOf CmdEGroup_MouseMove
			End If
		Next myCount
		
		' The loop starts at 1 because slot 0 is never filled. With Length 121 it runs 1 to 120,
		' wiring every element button to CmdE_Click and CmdE_MouseMove.
		For myCount = 1 To myCmdE.Length - 1
			If Not (myCmdE(myCount) Is Nothing) Then
				AddHandler myCmdE(myCount).Click, AddressOf CmdE_Click
				AddHandler myCmdE(myCount).MouseMove, AddressOf CmdE_MouseMove
			End If
		Next myCount
		
		' Each group button's BackColor is repeated on the element buttons listed after it, so the
		' group row works as a colour key. Changing a group colour means changing its group
		' button, every listed member and the matching lblHead colour in CmdEGroup_MouseMove.
		myCmdEGroup(0).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(128, Byte))
		
		myCmdE(3).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(128, Byte))
		myCmdE(11).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(128, Byte))
		myCmdE(19).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(128, Byte))
		myCmdE(37).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(128, Byte))
		myCmdE(55).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(128, Byte))
		myCmdE(87).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(128, Byte))
		
		' Group 1 uses 250,250,0 here, while its hover header in CmdEGroup_MouseMove uses the
		' darker 236,236,0.
		myCmdEGroup(1).BackColor = System.Drawing.Color.FromArgb(CType(250, Byte), CType(250, Byte), CType(0, Byte))
		
		myCmdE(4).BackColor = System.Drawing.Color.FromArgb(CType(250, Byte), CType(250, Byte), CType(0, Byte))
		myCmdE(12).BackColor = System.Drawing.Color.FromArgb(CType(250, Byte), CType(250, Byte), CType(0, Byte))
		myCmdE(20).BackColor = System.Drawing.Color.FromArgb(CType(250, Byte), CType(250, Byte), CType(0, Byte))
		myCmdE(38).BackColor = System.Drawing.Color.FromArgb(CType(250, Byte), CType(250, Byte), CType(0, Byte))
		myCmdE(56).BackColor = System.Drawing.Color.FromArgb(CType(250, Byte), CType(250, Byte), CType(0, Byte))
		myCmdE(88).BackColor = System.Drawing.Color.FromArgb(CType(250, Byte), CType(250, Byte), CType(0, Byte))
		
		' Group 2 covers the most buttons: slots 57 to 71, 89 to 103, and 119 to 120.
		myCmdEGroup(2).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		
		myCmdE(57).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(58).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(59).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(60).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(61).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(62).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(63).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(64).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(65).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(66).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(67).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(68).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(69).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(70).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(71).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		
		myCmdE(89).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(90).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(91).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(92).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(93).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(94).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(95).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(96).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(97).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(98).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(99).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(100).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(101).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(102).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(103).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		
		myCmdE(119).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		myCmdE(120).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
		
		' Group 3's members are scattered rather than contiguous: 13, 31, 49, 50, 81 to 83 and 113
		' to 116.
		myCmdEGroup(3).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		
		myCmdE(13).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		myCmdE(31).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		myCmdE(49).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		myCmdE(50).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		myCmdE(81).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		
		myCmdE(82).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		myCmdE(83).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		
		myCmdE(113).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		myCmdE(114).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		myCmdE(115).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		myCmdE(116).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
		
		' Group 4 colours seven element buttons, most of them in adjacent pairs.
		myCmdEGroup(4).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(255, Byte))
		
		myCmdE(5).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(255, Byte))
		myCmdE(14).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(255, Byte))
		myCmdE(32).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(255, Byte))
		myCmdE(33).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(255, Byte))
		myCmdE(51).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(255, Byte))
		myCmdE(52).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(255, Byte))
		
		myCmdE(84).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(255, Byte))
		
		' Group 5 includes slot 1, the lowest filled slot in myCmdE.
		myCmdEGroup(5).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
		
		myCmdE(1).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
		myCmdE(6).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
		myCmdE(7).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
		myCmdE(8).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
		myCmdE(15).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
		myCmdE(16).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
		
		myCmdE(34).BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
		
		' Group 6 colours six element buttons, from slot 9 up to slot 117.
		myCmdEGroup(6).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(255, Byte))
		
		myCmdE(9).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(255, Byte))
		myCmdE(17).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(255, Byte))
		myCmdE(35).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(255, Byte))
		myCmdE(53).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(255, Byte))
		
		myCmdE(85).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(255, Byte))
		myCmdE(117).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(255, Byte))
		
		' Group 7 uses the named colour Fuchsia (255,0,255), and CmdEGroup_MouseMove uses the same
		' value for its header.
		myCmdEGroup(7).BackColor = System.Drawing.Color.Fuchsia
		
		myCmdE(2).BackColor = System.Drawing.Color.Fuchsia
		myCmdE(10).BackColor = System.Drawing.Color.Fuchsia
		myCmdE(18).BackColor = System.Drawing.Color.Fuchsia
		myCmdE(36).BackColor = System.Drawing.Color.Fuchsia
		myCmdE(54).BackColor = System.Drawing.Color.Fuchsia
		myCmdE(86).BackColor = System.Drawing.Color.Fuchsia
		myCmdE(118).BackColor = System.Drawing.Color.Fuchsia
		
		'Lanthanides
		myCmdE(21).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		' The 255,192,128 colour used from here on belongs to no myCmdEGroup button, so these
		' slots appear in no group colour key.
		myCmdE(22).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(23).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(24).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(25).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(26).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(27).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(28).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(29).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(30).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		
		'Actinides
		myCmdE(39).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		' These ten slots, 39 to 48, take the same colour as the previous block.
		myCmdE(40).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(41).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(42).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(43).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(44).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(45).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(46).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(47).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
		myCmdE(48).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))

        'Lanthanides Superscripts
        myCmdE(72).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        ' Slots 72 to 80 follow: nine buttons, one fewer than the blocks at 21 and 39.
        myCmdE(73).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(74).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(75).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(76).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(77).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(78).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(79).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(80).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))

        'Actinides Superscripts
        myCmdE(104).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        ' Slots 104 to 112 likewise take the 255,192,128 colour, and the next block also gives
        ' them white text.
        myCmdE(105).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(106).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(107).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(108).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(109).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(110).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(111).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        myCmdE(112).BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))

        ' White text is set on slots 85 to 87 and 100 to 118 only. Every other element button
        ' keeps the ForeColor it already has.
        myCmdE(85).ForeColor = System.Drawing.Color.White
		myCmdE(86).ForeColor = System.Drawing.Color.White
		myCmdE(87).ForeColor = System.Drawing.Color.White
		
		myCmdE(100).ForeColor = System.Drawing.Color.White
		myCmdE(101).ForeColor = System.Drawing.Color.White
		myCmdE(102).ForeColor = System.Drawing.Color.White
		myCmdE(103).ForeColor = System.Drawing.Color.White

        myCmdE(104).ForeColor = System.Drawing.Color.White
        myCmdE(105).ForeColor = System.Drawing.Color.White
		myCmdE(106).ForeColor = System.Drawing.Color.White
		myCmdE(107).ForeColor = System.Drawing.Color.White
		myCmdE(108).ForeColor = System.Drawing.Color.White
		myCmdE(109).ForeColor = System.Drawing.Color.White
		myCmdE(110).ForeColor = System.Drawing.Color.White
		myCmdE(111).ForeColor = System.Drawing.Color.White
		myCmdE(112).ForeColor = System.Drawing.Color.White
		
		myCmdE(113).ForeColor = System.Drawing.Color.White
		myCmdE(114).ForeColor = System.Drawing.Color.White
        myCmdE(115).ForeColor = System.Drawing.Color.White
		myCmdE(116).ForeColor = System.Drawing.Color.White
		
		myCmdE(117).ForeColor = System.Drawing.Color.White
		myCmdE(118).ForeColor = System.Drawing.Color.White
		
		' This restores the operator chosen in an earlier use of the form, because CmdEGroup_Click
		' writes mySrchBool. Any value other than 1 or 2, including 0, checks the And option.
		If (mySrchBool = 1) Then
			myOptElementBool(1).Checked = True
		ElseIf (mySrchBool = 2) Then 
			myOptElementBool(2).Checked = True
		Else 
			myOptElementBool(0).Checked = True
		End If
	End Sub
	
	''' <summary>
	''' Handles the three command buttons: slot 0 clears the selection, slot 1 closes the form and
	''' keeps it, slot 2 discards it and closes.
	''' </summary>
	Private Sub CmdElement_Click(sender As Object, e As System.EventArgs)
        ' Array.IndexOf matches sender by reference against the slots filled in Load. A control
        ' not in the array gives -1, which matches no Case, so nothing happens beyond the flag
        ' below.
        Dim index As Short = Array.IndexOf(myCmdElement, sender)
        ' The flag is set before the Select, so it becomes True on every command click, including
        ' a clear that leaves the form open.
        myCmdButton = True
		
		Select Case index
			Case 0
				' Clearing empties both the stored text and its display, and the form stays open
				' for a new selection.
				gElement = ""
				lblSelect.Text = ""
			Case 1
				' Closing here leaves gElement exactly as built, so the accumulated text survives
				' the form.
				Me.Close()
			Case 2
				' gElement is emptied before closing, so the form ends with no selection.
				gElement = ""
				Me.Close()
		End Select
	End Sub
	
	''' <summary>
	''' Appends one group term to gElement, using whichever operator option is checked, and shows
	''' the result.
	''' </summary>
	Private Sub CmdEGroup_Click(sender As Object, e As System.EventArgs)
        Dim index As Short = Array.IndexOf(myCmdEGroup, sender)
        Dim myGroup As String

        ' myGroup starts empty, so an index outside 0 to 7 leaves it blank.
        myGroup = ""

        Select Case index
            ' These names must match the lblHead texts in CmdEGroup_MouseMove so that hover and
            ' click name a group the same way.
            Case 0 : myGroup = "Alkali Metals"
            Case 1 : myGroup = "Alkali Earth"
            Case 2 : myGroup = "Transition"
            Case 3 : myGroup = "Base Metals"
            Case 4 : myGroup = "Metalloid"
            Case 5 : myGroup = "Nonmetals"
            Case 6 : myGroup = "Halogens"
            Case 7 : myGroup = "Rare Gases"
        End Select

		' The options are tested in order, so only the first checked one is used, and its number
		' is saved in mySrchBool so the next Load re-checks the same option.
		If (myOptElementBool(0).Checked = True) Then
			'And
			mySrchBool = 0
			' Trim means a gElement of only spaces counts as empty. Example: gElement is empty and
			' And is checked; clicking group 2 gives "And Transition". Clicking group 6 next gives
			' "And Transition, And Halogens".
			gElement = IIf(Trim(gElement) = "", "And " & myGroup, gElement & ", And " & myGroup)
		ElseIf (myOptElementBool(1).Checked = True) Then 
			'Or
			mySrchBool = 1
			' Terms accumulate and nothing removes duplicates. Example: with Or checked, clicking
			' group 3 twice on an empty gElement gives "Or Base Metals, Or Base Metals".
			gElement = IIf(Trim(gElement) = "", "Or " & myGroup, gElement & ", Or " & myGroup)
		ElseIf (myOptElementBool(2).Checked = True) Then 
			'Not
			mySrchBool = 2
			' The operator is stored per term, so one string can mix prefixes. Example: "Or Base
			' Metals" followed by a Not click on group 7 becomes "Or Base Metals, Not Rare Gases".
			gElement = IIf(Trim(gElement) = "", "Not " & myGroup, gElement & ", Not " & myGroup)
		End If
		' The label is refreshed even when no option is checked, in which case it simply shows
		' gElement unchanged.
		lblSelect.Text = gElement
	End Sub
	
	''' <summary>
	''' Shows the hovered group's name in lblHead, tinted like the group, and blanks the other
	''' detail labels.
	''' </summary>
	Private Sub CmdEGroup_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
		Dim myKey, myButton As Short
		Dim myX, myY As Single
		Dim index As Short = Array.IndexOf(myCmdEGroup, sender)
		
		myKey = System.Windows.Forms.Control.ModifierKeys \ 65536
		myButton = e.Button \ 1048576
		myX = pTWPerPXX * e.X
		myY = pTWPerPXY * e.Y
		
		' The slot comes from Array.IndexOf as in the click handlers. A value of -1 matches no
		' Case and leaves the labels as they were.
		Select Case index

            Case 0
				' lblNo, lblMass and lblName are blanked so no earlier contents stay beside the
				' group name.
				lblNo.Text = ""
				lblHead.ForeColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(128, Byte))
				' A new bold 11-point Times New Roman Font is built on each MouseMove event. Every
				' case sets the same font.
				lblHead.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
				lblHead.Text = "Alkali Metals"
				lblMass.Text = ""
				lblName.Text = ""
			Case 1
				
				lblNo.Text = ""
                ' This case uses 236,236,0, a darker yellow than the 250,250,0 BackColor given to
                ' group 1 in Load.
                lblHead.ForeColor = System.Drawing.Color.FromArgb(CType(236, Byte), CType(236, Byte), CType(0, Byte))
				lblHead.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
				lblHead.Text = "Alkali Earth"
				lblMass.Text = ""
				lblName.Text = ""
			Case 2
				
				lblNo.Text = ""
				' From here on, each case tints lblHead with the same value its group button gets
				' in Load.
				lblHead.ForeColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(0, Byte))
				lblHead.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
				lblHead.Text = "Transition"
				lblMass.Text = ""
				lblName.Text = ""
			Case 3
				
				lblNo.Text = ""
				lblHead.ForeColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(128, Byte))
				lblHead.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
				lblHead.Text = "Base Metals"
				lblMass.Text = ""
				lblName.Text = ""
			Case 4
				
				lblNo.Text = ""
				lblHead.ForeColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(255, Byte), CType(255, Byte))
				lblHead.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
				lblHead.Text = "Metalloid"
				lblMass.Text = ""
				lblName.Text = ""
			Case 5
				
				lblNo.Text = ""
				lblHead.ForeColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
				lblHead.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
				lblHead.Text = "Nonmetals"
				lblMass.Text = ""
				lblName.Text = ""
			Case 6
				
				lblNo.Text = ""
				lblHead.ForeColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(255, Byte))
				lblHead.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
				lblHead.Text = "Halogens"
				lblMass.Text = ""
				lblName.Text = ""
			Case 7
				
				lblNo.Text = ""
                ' Fuchsia matches the BackColor set on myCmdEGroup(7) and its members in Load.
                lblHead.ForeColor = System.Drawing.Color.Fuchsia
				lblHead.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
				lblHead.Text = "Rare Gases"
				lblMass.Text = ""
				lblName.Text = ""
				
		End Select
	End Sub

End Class
