' Looks up the current product's row in several ODBC tables and turns coded columns into display
' strings, returning them through ByRef arguments. CardRefeMak builds literature-reference text,
' and CardRefeSet word-wraps such text onto a Graphics surface. Every lookup is keyed on the
' shared pPIDNum, through the shared connections aCn (or dCon for references). CardSystem also
' depends on pCSCode, and CardRefeSet on pFont and pTWPerPXX, so these values must be set before
' calling. Each routine closes its reader before the next query runs on the same connection.
' Option Strict Off lets the Object results of IIf and the reader be assigned to strings and
' numbers implicitly.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Drawing.Printing


Partial Module Module1

    ''' <summary>
    ''' Reads the first Tbl_Measpar row for pPIDNum and maps its INST code to a label in wstr, with
    ''' DIAMETER trimmed into ystr. When there is no row, wstr ends up "" but ystr keeps whatever
    ''' the caller passed in.
    ''' </summary>
    Public Sub Carddsp(ByRef wstr As String, ByRef ystr As String)

        Dim sTR As String
        Dim wcommand As OdbcCommand
        Dim wPRE As OdbcDataReader


        wcommand = New OdbcCommand
        wcommand.Connection = aCn

        sTR = "SELECT * FROM Tbl_Measpar WHERE ProductID = ?"
        wcommand.CommandText = sTR
        ' A Nothing pPIDNum is sent as an empty string, so the query then simply finds no row.
        wcommand.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))

        wPRE = wcommand.ExecuteReader

        wstr = ""

        ' Only the first matching row is used, and a NULL column becomes "" before trimming.
        If wPRE.HasRows Then
            wPRE.Read()
            wstr = Trim(IIf(IsDBNull(wPRE("INST")), "", wPRE("INST")))
            ystr = Trim(IIf(IsDBNull(wPRE("DIAMETER")), "", wPRE("DIAMETER")))
        End If
        wPRE.Close()


        ' An unknown or empty code, including the no-row case, yields an empty label.
        Select Case wstr
            Case "D"
                wstr = "Diff."
            Case "F"
                wstr = "Gandolfi"
            Case "G"
                wstr = "Guinier"
            Case "S"
                wstr = "D.S."
            Case "C"
                wstr = "Calculated"
            Case Else
                wstr = ""
        End Select


    End Sub

    ''' <summary>
    ''' Maps the INTENSOURC code of the first Tbl_Measpar row to a label in wstr. Any code not
    ''' listed here leaves wstr as "".
    ''' </summary>
    Public Sub CardInt(ByRef wstr As String)

        Dim sTR As String
        Dim wcommand As OdbcCommand
        Dim wPRE As OdbcDataReader
        Dim wstr1 As String


        wcommand = New OdbcCommand
        wcommand.Connection = aCn

        sTR = "SELECT * FROM Tbl_Measpar WHERE ProductID = ?"
        wcommand.CommandText = sTR
        wcommand.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))

        wPRE = wcommand.ExecuteReader

        wstr = ""
        wstr1 = ""

        If wPRE.HasRows Then
            wPRE.Read()
            wstr1 = Trim(IIf(IsDBNull(wPRE("INTENSOURC")), "", wPRE("INTENSOURC")))
        End If
        wPRE.Close()


        Select Case wstr1
            Case "D"
                wstr = "Diffractometer"
            Case "F"
                wstr = "Densitometer"
            Case "V"
                wstr = "Visual"
            Case "C"
                wstr = "Calculated"

        End Select


    End Sub

    ''' <summary>
    ''' Formats the IIC value of the first Tbl_Measpar row, with its SIGIIC uncertainty appended in
    ''' parentheses when present.
    ''' </summary>
    Public Sub CardIIcor(ByRef wstr As String)

        Dim sTR As String
        Dim wcommand As OdbcCommand
        Dim wPRE As OdbcDataReader
        Dim wstr1 As String


        wcommand = New OdbcCommand
        wcommand.Connection = aCn

        sTR = "SELECT * FROM Tbl_Measpar WHERE ProductID = ?"
        wcommand.CommandText = sTR
        wcommand.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))

        wPRE = wcommand.ExecuteReader

        wstr = ""
        wstr1 = ""

        If wPRE.HasRows Then
            wPRE.Read()
            ' Int(x*10000)/10000 truncates to four decimals rather than rounding, for example
            ' 1.23456 becomes 12345.6, then 12345, then 1.2345. A NULL IIC counts as 0, and the "+
            ' 0" forces numeric arithmetic on the Object returned by IIf.
            wstr = Trim(Int((IIf(IsDBNull(wPRE("IIC")), 0, wPRE("IIC")) + 0) * 10000) / 10000)
            wstr1 = Trim(IIf(IsDBNull(wPRE("SIGIIC")), "", wPRE("SIGIIC")))
        End If
        wPRE.Close()


        ' With IIC 1.2345 and SIGIIC "3", the result is "1.2345(3)".
        If Len(Trim(wstr1)) <> 0 Then
            wstr = wstr & "(" & Trim(wstr1) & ")"
        End If

        ' A bare zero with no uncertainty is shown as blank, but "0(3)" is kept because this test
        ' runs after the suffix is added.
        If wstr = "0" Then
            wstr = ""
        End If


    End Sub

    ''' <summary>
    ''' Builds reference text in rbuf from the tbl_LitRef_* tables for pPIDNum and returns the Stage
    ''' value. For "  ", "ST", "UC" or "OP" it reads one table and keeps only its first row,
    ''' returning 0. For any other rcode the first pass reads every Primary_Reference row, joins
    ''' them with "; ", and returns 1.
    ''' </summary>
    Public Function CardRefeMak( _
        ByRef rcode As String, _
        ByRef rbuf As String) As Short

        Dim Author As String
        Dim Coden As String
        Dim Vol As String
        Dim Page As String
        Dim Year As String

        Dim Stage As Short
        Dim Tablek As String


        Dim iBuf As String = ""

        Dim wcommand1 As New OdbcCommand
        Dim wcommand2 As New OdbcCommand
        Dim wPRE As OdbcDataReader = Nothing

        Dim i As Short


        ' Both commands share dCon and each gets the ProductID parameter once; only CommandText
        ' changes between queries.
        wcommand1.Connection = dCon
        wcommand2.Connection = dCon
        wcommand1.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))
        wcommand2.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))


        ' i persists across loop passes, so the Case Else branch below advances one table per
        ' pass.
        rbuf = ""
        i = 0
        Do While (True)
            Tablek = ""
            ' The "  " code also sets Tablek so the PF_ST table is read before the
            ' Primary_Reference table.
            Select Case rcode
                Case "  "
                    Tablek = "PF_ST"
                    i = 0
                    wcommand1.CommandText = "SELECT * FROM tbl_LitRef_Primary_Reference WHERE ProductID = ?"
                Case "ST"
                    i = 0
                    wcommand1.CommandText = "SELECT * FROM tbl_LitRef_Structure WHERE ProductID = ?"
                Case "UC"
                    i = 0
                    wcommand1.CommandText = "SELECT * FROM tbl_LitRef_Unit_Cell WHERE ProductID = ?"
                Case "OP"
                    i = 0
                    wcommand1.CommandText = "SELECT * FROM tbl_LitRef_Optical_Data WHERE ProductID = ?"
                ' wPRE is still Nothing when i is 1, which is why only the later cases close a
                ' previous reader.
                Case Else
                    i = i + 1
                    Select Case i
                        Case 1
                            wcommand1.CommandText = "SELECT * FROM tbl_LitRef_Primary_Reference WHERE ProductID = ?"
                        Case 2
                            wPRE.Close()
                            wcommand1.CommandText = "SELECT * FROM tbl_LitRef_Structure WHERE ProductID = ?"
                        Case 3
                            wPRE.Close()
                            wcommand1.CommandText = "SELECT * FROM tbl_LitRef_Unit_Cell WHERE ProductID = ?"
                        Case 4
                            wPRE.Close()
                            wcommand1.CommandText = "SELECT * FROM tbl_LitRef_Optical_Data WHERE ProductID = ?"
                        Case Else
                            wPRE.Close()
                            GoTo RefeMakEnd
                    End Select
            End Select

            ' Stage controls how much is read below: 0 keeps the first row only, and 1 keeps every
            ' row of a single table.
            Stage = i


            ' Once iBuf holds this query text it is no longer empty, so the Primary_Reference
            ' author that follows is appended without a "; " separator.
            If Trim(Tablek) = "PF_ST" Then
                iBuf = "SELECT * FROM tbl_LitRef_PF_ST WHERE ProductID = ?"
                wcommand2.CommandText = iBuf

                wPRE = wcommand2.ExecuteReader

                If wPRE.HasRows Then

                    wPRE.Read()

                    Coden = Trim(IIf(IsDBNull(wPRE("Coden")), "", wPRE("Coden")))
                    Vol = Trim(IIf(IsDBNull(wPRE("Vol")), "", wPRE("Vol")))
                    Page = Trim(IIf(IsDBNull(wPRE("Page")), "", wPRE("Page")))
                    Year = Trim(IIf(IsDBNull(wPRE("Year")), "", wPRE("Year")))
                    Author = Trim(IIf(IsDBNull(wPRE("Author")), "", wPRE("Author")))
                    Tablek = Trim(IIf(IsDBNull(wPRE("Title")), "", wPRE("Title")))

                    If Len(rbuf) <> 0 Then
                        rbuf &= "; "
                    End If

                    rbuf &= Tablek

                    ' Author and citation are added after the title only when the first two
                    ' characters of pPIDNum parse to a positive number. Otherwise only the PF_ST
                    ' title is kept.
                    If Val(Left(pPIDNum, 2)) > 0 Then

                        If Len(Tablek) <> 0 Then
                            rbuf &= ", "
                        End If

                        rbuf &= Author

                        ' A reference that reduces to exactly "Ibid." produces an empty result
                        ' instead.
                        If rbuf = "Ibid." Then
                            rbuf = ""
                            wPRE.Close()
                            Exit Do
                        End If


                        If Trim(Coden) <> "" Then
                            Call CardCodenMak(Coden)
                        End If


                        ' Each part is added with ", " only if it is non-empty. For example, with
                        ' Author Smith, Coden X (left unchanged by CardCodenMak), Vol 12, Page 34
                        ' and Year 1990, the result is "Smith, X, 12, 34 (1990)".
                        rbuf = Trim(rbuf) & IIf(Trim(rbuf) <> "", ", ", "") & Trim(Coden)
                        rbuf = Trim(rbuf) & IIf(Trim(Vol) <> "", ", " & Vol, "")

                        ' Page gets its own ", " only when a volume precedes it; without a volume
                        ' it is appended directly.
                        If Len(Page) <> 0 And Trim(Vol) <> "" Then
                            Page = ", " & Page
                        End If

                        rbuf = Trim(rbuf) & Page

                        rbuf = Trim(rbuf) & IIf(Trim(Year) <> "", " (" & Year & ")", "")

                    End If

                End If

                wPRE.Close()

            End If

            ' This reader is left open for the loop below and is closed on each exit path.
            wPRE = wcommand1.ExecuteReader

            If wPRE.HasRows Then

                While wPRE.Read

                    Coden = Trim(IIf(IsDBNull(wPRE("Coden")), "", wPRE("Coden")))
                    Vol = Trim(IIf(IsDBNull(wPRE("Vol")), "", wPRE("Vol")))
                    Page = Trim(IIf(IsDBNull(wPRE("Page")), "", wPRE("Page")))
                    Year = Trim(IIf(IsDBNull(wPRE("Year")), "", wPRE("Year")))
                    Author = Trim(IIf(IsDBNull(wPRE("Author")), "", wPRE("Author")))

                    ' Later rows are separated by "; ", while the first row starts the buffer with
                    ' its author.
                    If Len(rbuf) <> 0 Then
                        If Len(iBuf) = 0 Then
                            rbuf &= "; "
                        End If
                        rbuf &= Author
                    Else
                        rbuf = Author
                    End If

                    ' Only a lone first author of "Ibid." can match here, since later rows extend
                    ' the existing text.
                    If rbuf = "Ibid." Then
                        rbuf = ""
                        wPRE.Close()
                        Exit Do
                    End If

                    If Trim(Coden) <> "" Then
                        Call CardCodenMak(Coden)
                    End If

                    rbuf = Trim(rbuf) & IIf(Trim(rbuf) <> "", ", ", "") & Trim(Coden)
                    rbuf = Trim(rbuf) & IIf(Trim(Vol) <> "", ", " & Vol, "")

                    If Len(Page) <> 0 And Trim(Vol) <> "" Then
                        Page = ", " & Page
                    End If

                    rbuf = Trim(rbuf) & Page

                    rbuf = Trim(rbuf) & IIf(Trim(Year) <> "", " (" & Year & ")", "")

                    ' With Stage 0, only the first row of the chosen table is used.
                    If Stage <= 0 Then
                        wPRE.Close()
                        Exit Do
                    End If


                End While
            End If

            ' Stage 0 or 1 ends the loop after this single table, including when the table had no
            ' rows.
            If Stage <= 1 Then
                wPRE.Close()
                Exit Do
            End If
        Loop


' The value returned is whatever Stage was last assigned, since the jump here skips the Stage = i
' assignment.
RefeMakEnd:
        CardRefeMak = Stage


    End Function

    ''' <summary>
    ''' Draws buf at cx, cy, breaking it at spaces so each line measures no wider than wD divided by
    ''' pTWPerPXX in pFont. cy is advanced by 180 for each wrapped line, so the caller gets the
    ''' position of the last line drawn.
    ''' </summary>
    Public Sub CardRefeSet(ByVal wGRP As Graphics, ByRef buf As String, ByRef cx As Single, ByRef cy As Single, ByRef wD As Single)

        Dim i As Short
        Dim iBuf As String = ""
        Dim tbuf As String

        Dim pt As Point

        Dim sizeF As System.Drawing.SizeF


        tbuf = buf

        Do

            ' Point holds integers, so the Single coordinates are converted when they are assigned
            ' here.
            pt.X = cx
            pt.Y = cy

            sizeF = wGRP.MeasureString(tbuf, pFont)

            ' If the remaining text fits, it is drawn as the last line without advancing cy.
            If sizeF.Width <= wD / pTWPerPXX Then
                iBuf = tbuf
                Sub_DrawString(wGRP, iBuf, pt.X, pt.Y)
                Exit Do
            End If

            ' Scanning spaces from the end finds the longest prefix that fits; the space itself is
            ' dropped, and the rest continues on the next line.
            For i = Len(tbuf) To 1 Step -1
                If Mid(tbuf, i, 1) = " " Then
                    sizeF = wGRP.MeasureString(Left(tbuf, i - 1), pFont)
                    If sizeF.Width <= wD / pTWPerPXX Then
                        iBuf = Left(tbuf, i - 1)
                        Sub_DrawString(wGRP, iBuf, pt.X, pt.Y)
                        tbuf = Mid(tbuf, i + 1)
                        cy = cy + 180
                        GoTo OUT
                    End If
                End If
            Next i

            ' When no prefix before a space fits, the whole remainder is drawn on one line even if
            ' it is too wide.
            iBuf = tbuf
            Sub_DrawString(wGRP, iBuf, pt.X, pt.Y)
            Exit Do

OUT:
        Loop


    End Sub

    ''' <summary>
    ''' Turns pCSCode into a crystal-system name in wstr. The Tbl_Cellpar ALPHA value is read only
    ''' to choose between the two rhombohedral forms.
    ''' </summary>
    Public Sub CardSystem(ByRef wstr As String)
        Dim sTR As String
        Dim wcommand As OdbcCommand
        Dim wPRE As OdbcDataReader
        Dim wstr1 As String


        wcommand = New OdbcCommand
        wcommand.Connection = aCn

        wstr = ""


        sTR = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"
        wcommand.CommandText = sTR
        wcommand.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))

        wPRE = wcommand.ExecuteReader


        wstr1 = ""


        If wPRE.HasRows Then
            wPRE.Read()
            wstr1 = Trim(IIf(IsDBNull(wPRE("ALPHA")), "", wPRE("ALPHA")))
        End If
        wPRE.Close()

        Select Case pCSCode
            Case "A"
                wstr = "Triclinic"
            Case "M"
                wstr = "Monoclinic"
            Case "O"
                wstr = "Orthorhombic"
            Case "T"
                wstr = "Tetragonal"
            Case "H"
                wstr = "Hexagonal"
            ' An empty or missing ALPHA gives the hexagonal-setting label, and any ALPHA value
            ' gives the rhombohedral one. Codes not listed leave wstr as "".
            Case "R"
                If Len(Trim(wstr1)) = 0 Then
                    wstr = "Rhombohedral (Hex)"
                Else
                    wstr = "Rhombohedral (R)"
                End If
            Case "C"
                wstr = "Cubic"
        End Select

    End Sub


    ''' <summary>
    ''' Returns a space-group symbol in wstr and its number in parentheses in ystr. A zero wFlg
    ''' reads them from Tbl_Pearson_Colors; any other value reads them from Tbl_Xtlpar.
    ''' </summary>
    Public Sub CardSGGet( _
        ByRef wFlg As Short, _
        ByRef wstr As String, _
        ByRef ystr As String _
        )

        Dim sTR As String
        Dim wcommand As OdbcCommand
        Dim wPRE As OdbcDataReader
        Dim Ic As Short


        wcommand = New OdbcCommand
        wcommand.Connection = aCn
        ' One command and one parameter serve all three queries; only CommandText is changed
        ' before each ExecuteReader.
        wcommand.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))


        Ic = 0
        sTR = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"
        wcommand.CommandText = sTR
        wPRE = wcommand.ExecuteReader
        wstr = ""
        If wPRE.HasRows Then
            wPRE.Read()
            ' An SPGRED of "E" sets Ic, which wraps the final result in brackets.
            If Trim(IIf(IsDBNull(wPRE("SPGRED")), "", wPRE("SPGRED"))) = "E" Then
                Ic = 1
            End If

        End If
        wPRE.Close()


        ' XTLASPECTC is read first because a value of "*" selects the aspect columns of
        ' Tbl_Pearson_Colors and is kept as a prefix to the symbol.
        If wFlg = 0 Then

            sTR = "SELECT * FROM Tbl_Xtlpar WHERE ProductID = ?"
            wcommand.CommandText = sTR
            wPRE = wcommand.ExecuteReader
            wstr = ""
            If wPRE.HasRows Then
                wPRE.Read()
                wstr = Trim(IIf(IsDBNull(wPRE("XTLASPECTC")), "", wPRE("XTLASPECTC")))
            End If
            wPRE.Close()

            sTR = "SELECT * FROM Tbl_Pearson_Colors WHERE ProductID = ?"
            wcommand.CommandText = sTR
            wPRE = wcommand.ExecuteReader
            ystr = ""
            If wPRE.HasRows Then
                wPRE.Read()
                ' If Tbl_Pearson_Colors has no row, wstr keeps the raw XTLASPECTC value and ystr
                ' stays empty.
                If wstr = "*" Then

                    wstr = wstr & Trim(IIf(IsDBNull(wPRE("SPGR")), "", wPRE("SPGR")))
                    If Trim(IIf(IsDBNull(wPRE("SPGRASPECTNUM")), "", wPRE("SPGRASPECTNUM"))) <> "" Then
                        ystr = "(" & Trim(wPRE("SPGRASPECTNUM")) & ")"
                    End If

                Else
                    ' The second Trim of the number column needs no NULL check because the test
                    ' just above already required a non-empty value.
                    wstr = Trim(IIf(IsDBNull(wPRE("SPGR")), "", wPRE("SPGR")))
                    If Trim(IIf(IsDBNull(wPRE("SPGRNUM")), "", wPRE("SPGRNUM"))) <> "" Then
                        ystr = "(" & Trim(wPRE("SPGRNUM")) & ")"
                    End If
                End If
            End If
            wPRE.Close()

        Else


            ' Here the symbol comes from XTLSG and the number from XTLASPECTN, and ystr is reset
            ' so a value passed in does not survive.
            sTR = "SELECT * FROM Tbl_Xtlpar WHERE ProductID = ?"
            wcommand.CommandText = sTR
            wPRE = wcommand.ExecuteReader
            wstr = ""
            ystr = ""
            If wPRE.HasRows Then
                wPRE.Read()
                wstr = Trim(IIf(IsDBNull(wPRE("XTLSG")), "", wPRE("XTLSG")))
                If Trim(IIf(IsDBNull(wPRE("XTLASPECTN")), "", wPRE("XTLASPECTN"))) <> "" Then
                    ystr = "(" & Trim(wPRE("XTLASPECTN")) & ")"
                End If
            End If
            wPRE.Close()

        End If


        ' The brackets are split across both outputs, for example SPGR "ABC" and SPGRNUM "12" give
        ' "[ABC" and "(12)]".
        If Ic <> 0 Then
            wstr = "[" & wstr
            ystr = ystr & "]"
        End If

    End Sub


End Module
