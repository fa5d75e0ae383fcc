''' <summary>
''' What the card window rests on: CardPatternMake's peak list and the Card… routines that
''' fill its seven tabs, for a card of this class's own with a row in every card table they read.
''' </summary>
<Collection("App")>
Public Class CardTests
    Implements IDisposable

    ''' <summary>
    ''' Card number shared by every row below; its prefix 00011 is what Dispose's RemoveCards
    ''' clears.
    ''' </summary>
    Const Pdf As String = "000110001"

    ''' <summary>
    ''' Builds an INSERT with one ? per value, so each call must give a value for every column of
    ''' the table, in column order; the table name is joined into the SQL text.
    ''' </summary>
    Private Shared Sub Add(ByVal table As String, ParamArray values() As Object)
        AppFixture.Sql(aCn, "INSERT INTO " & table & " VALUES (" & String.Join(",", Enumerable.Repeat("?", values.Length)) & ")", values)
    End Sub

    ''' <summary>
    ''' Each card table the Card routines read gets a row for Pdf, and the lookup tables get the
    ''' rows keyed by the codes J11, M11, S11 and Z11 that those card rows point to.
    ''' </summary>
    Public Sub New()
        Add("Tbl_CFORM_Search", Pdf, "Zr O2", "Zirconium Oxide", "Baddeleyite", "Zirconia", "X", "S", "5.80", "5.75")
        Add("Tbl_Measpar", Pdf, "MoKa1", 0.7093, 17.7, "Zr", "M", "D", "114.6", "D", 3.5, "2", "P", "I", "Si", "mP12", "")
        Add("Tbl_Cellpar", Pdf, "P", "", "M", "5.1505", "5.2116", "5.3173", 0.0003, 0.0002, 0.0004, "", "99.23", "", "", "0.01", "", "4", "", "", "S", "", "")
        Add("Tbl_Xtlpar", Pdf, "5.150", "5.212", "5.317", "", "99.2", "", "4", "", "140.5", "123.22", "5.150", "5.212", "5.317", "90", "99.2", "90", "140.5", "P21/c", "", "14", "45.6", "30", "0.0123", "54")
        Add("Tbl_Pearson_Colors", Pdf, "P21/c", "", "14", "140.45", "0.05", "0.02")
        Add("Tbl_Spacings", Pdf, 2.0, 80, "1", "1", "1", "", "", "")
        Add("Tbl_Spacings", Pdf, 1.0, 20, "2", "2", "2", "", "", "")
        Add("Tbl_Full_Comments", Pdf, "Color: white.")
        Add("Tbl_Comments_Melting_Point", Pdf, "2715")
        Add("tbl_Comments_Optical_Data", Pdf, "x2.13", "x2.19", "x2.20", "x-", "x30")
        Add("tbl_LitRef_PF_ST", Pdf, "", "Smith, J.", "J11", "1", "2", "1999", "1314-23-4")
        Add("tbl_LitRef_Primary_Reference", Pdf, "Brown, A.", "J11", "5", "6", "2001")
        Add("tbl_LitRef_Unit_Cell", Pdf, "Green, B.", "J11", "7", "8", "2002")
        Add("tbl_LitRef_Optical_Data", Pdf, "Black, C.", "", "", "", "2003")
        Add("Tbl_Codens", "J11", "J. Test Chem.")
        Add("tbl_CrossRef_Alternate", Pdf, "000110002")
        Add("tbl_CrossRef_Alternate", Pdf, "000110003")
        Add("Tbl_MinClass", Pdf, "M11", "S11")
        Add("Tbl_MinClassTBL", "M11", DBNull.Value, "Oxides", "class")
        Add("Tbl_MinClassTBL", "M11", "S11", "Simple oxides", "subclass")
        Add("Tbl_ZeoClass", Pdf, "Z11", "", "", "")
        Add("Tbl_ZeoClassTbl", "Z11", "Test type")
        ' The Card routines take the card from these globals, so they are set once the rows exist.
        pPIDNum = Pdf
        pCSCode = "M"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The lookup rows are keyed by code rather than card number, so RemoveCards leaves them
        ' and they are deleted one by one.
        AppFixture.RemoveCards(1100, 1199, "00011")
        AppFixture.Sql(aCn, "DELETE FROM Tbl_Codens WHERE CODEN = ?", "J11")
        AppFixture.Sql(aCn, "DELETE FROM Tbl_MinClassTBL WHERE MinClassCode = ?", "M11")
        AppFixture.Sql(aCn, "DELETE FROM Tbl_ZeoClassTbl WHERE ZeoStructCode = ?", "Z11")
    End Sub

    <Fact>
    Public Sub PeakListInEachUnitAtTheCardsWavelength()
        Dim rad As String = "", lambda As String = "", lower As String = ""
        ' CardRad gives the wavelength as text from the Tbl_Measpar row, here 0.7093.
        CardRad(rad, lambda, lower)
        Dim wl As Single = Val(lambda)
        Assert.Equal(0.7093F, wl)
        ' Each call rebuilds DInfo in the given unit and checks that the two Tbl_Spacings rows
        ' came through as two peaks.
        Dim col = Function(unit As Short, row As Integer) As Double
                      Assert.Equal(2S, CardPatternMake(unit, wl))
                      Return Val(New String(DInfo(row).dth))
                  End Function
        ' For d 2.0 at 0.7093, Bragg's law gives 2θ = 2·asin(0.7093/4) = 20.428 degrees.
        Assert.Equal(20.428, col(1, 1), 3)
        Assert.Equal(0.03144, col(2, 1), 5)
        ' Unit 3 gives 2π/d, which is π for d 2.0; unit 0 leaves d as it stands, so row 2 reads
        ' 1.0.
        Assert.Equal(Math.PI, col(3, 1), 4)
        Assert.Equal(1.0, col(0, 2))
        ' The d column is padded to eight characters with five decimals.
        Assert.Equal(" 2.00000", New String(DInfo(1).dsp))
        ' Intensities 80 and 20 are scaled so the strongest is 100, which makes the other 25.
        Assert.Equal({"100", "25"}, {Trim(New String(DInfo(1).Its)), Trim(New String(DInfo(2).Its))})
    End Sub

    <Fact>
    Public Sub EachTabsRoutinesGiveTheCardsText()
        Dim s1 As String = "", s2 As String = "", s3 As String = "", s4 As String = "", s5 As String = ""
        ' The formula and the three names come back in the column order of Tbl_CFORM_Search.
        CardFmlaMak(s1, s2, s3, s4)
        Assert.Equal({"Zr O2", "Zirconium Oxide", "Baddeleyite", "Zirconia"}, {s1, s2, s3, s4})
        ' A $ code with no STDCODES row stays as it stands, and the text before it too.
        s5 = "ab$ZZc"
        CnvPicode(1, 0, s5)
        Assert.Equal("ab$ZZc", s5)
        ' The reference joins author, the journal name found for CODEN J11 in Tbl_Codens, volume,
        ' page and the year in brackets.
        CardRefeMak("  ", s1)
        Assert.Equal("Brown, A., J. Test Chem., 5, 6 (2001)", s1)
        CardSystem(s1)
        CardABCAC(0, s2, s3, s4, s5, s5)
        ' The cell edge 5.1505 with esd 0.0003 is written with the esd as (3) on its last digit.
        Assert.Equal({"Monoclinic", "5.1505(3)"}, {s1, s2})
        CardSSFOMGet(s1, s2, s3, s4)
        ' 45.6 comes back rounded to 46, and 0.0123 as .012 with no leading zero.
        Assert.Equal({"30", "46", ".012", "54"}, {s1, s2, s3, s4})
        CardSGGet(1, s1, s2)
        CardVolume(1, s3, s4)
        Assert.Equal({"P21/c", "(14)", "140.5", "123.22"}, {s1, s2, s3, s4})
        CardOpticalGet(s1, s2, s3, s4, s5)
        ' Each optical value loses its leading character, so x2.13 gives 2.13 and x- gives -.
        Assert.Equal({"2.13", "-", "30"}, {s1, s4, s5})
        CardCasPearson(s1, s2)
        CardChmicalClass(s3)
        CardZeolite(s4)
        ' The class text joins the M11 row with no subclass and the S11 subclass row, each
        ' followed by its kind.
        Assert.Equal({"1314-23-4", "mP12", "Oxides class, Simple oxides subclass", "Z11 Test type"}, {s1, s2, s3, s4})
        Dim grid As New DataGridView With {.ColumnCount = 1, .RowCount = 1}
        CardCrossRefMak(s1, s2, s3)
        CardCrossRefDGV(s1, grid)
        ' The grid starts with one row and gains a second; each cross-reference number is split
        ' 2-3-4 with dashes.
        Assert.Equal({"00-011-0002", "00-011-0003"}, {grid.Item(0, 0).Value, grid.Item(0, 1).Value})
        CardComments(s1)
        ' After the free comment of Tbl_Full_Comments come further sentences, each ending with a
        ' period and a space.
        Assert.Equal("Color: white. Peak height intensities. X type. Si used as internal standard. Single-crystal data used. ", s1)
    End Sub
End Class
