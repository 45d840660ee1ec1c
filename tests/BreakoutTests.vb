''' <summary>Concrete breakout in tension and shear, side-face blowout and adhesive bond, through Run Analysis (f'c 4000, d 0.5 in.).</summary>
<Collection("GUI")>
Public Class BreakoutTests
    Private Shared ReadOnly RootFc As Double = Math.Sqrt(4000)

    ''' <summary>Vb = 7(le/da)^0.2 √da λa √f'c ca1^1.5 in kips, da = 0.5 in.</summary>
    Private Shared Function Vb(ByVal le As Double, ByVal ca1 As Double) As Double
        Return 7 * (le / 0.5) ^ 0.2 * Math.Sqrt(0.5) * RootFc * ca1 ^ 1.5 / 1000
    End Function

    Private Shared Function Run(ByVal ParamArray inputs As String()()) As String
        Dim detailed As String = Nothing
        Gui.Run(Sub() detailed = Analyse(inputs)(0))
        Assert.True(detailed IsNot Nothing, String.Join(vbLf, Gui.Messages))
        Return detailed
    End Function

    <Fact>
    Public Sub SingleAnchorFarFromEdgesHasTheBasicBreakoutStrength()
        Run(SingleBolt, {"Text13", "20"})
        Assert.Equal(0.7 * 24 * RootFc * 6 ^ 1.5 / 1000, CDbl(Tcb), 3)
    End Sub

    <Fact>
    Public Sub NearEdgeReducesTheProjectedAreaAndPsiEdN()
        ' right edge 6 in. < 1.5hef = 9 in.: ANc = (6 + 9) x 18, psi_ed,N = 0.7 + 0.3 x 6/9
        Dim report = Run(SingleBolt)
        Assert.Contains("ANc = 270.00", report)
        Assert.Equal(0.7 * (270 / 324) * 0.9 * 24 * RootFc * 6 ^ 1.5 / 1000, CDbl(Tcb), 3)
    End Sub

    <Fact>
    Public Sub MomentLeavesOnlyTheTensionedRowInTheBreakoutArea()
        ' 10 kips compression and a moment compressing the top edge: the bottom row alone is in tension
        Dim report = Run(StudGroup, {"TextBox1013", "-10", "TextBox1015", "60"})
        Assert.Equal(2, NinT)
        Assert.Contains("ANc = 315.00", report)   ' (6 + 2 x 7.5) x 15
        Dim symmetric = CDbl(Tcb)
        ' a moment about y as well loads the two tensioned anchors unequally: psi_ec,N < 1
        Run(StudGroup, {"TextBox1013", "-10", "TextBox1015", "60", "TextBox1017", "15"})
        Assert.Equal(2, NinT)
        Assert.True(CDbl(Tcb) < symmetric)
    End Sub

    <Fact>
    Public Sub AnchorReinforcementReplacesTheBreakoutStrengths()
        Run(SingleBolt, {"TextBox81", "3.5", "TextBox82", "2.5"})
        Assert.Equal(3.5, CDbl(Tcb))
        Assert.Equal(2.5, CDbl(VcbgX))
        Assert.Equal("positive", ConcShNew.x_sh_dir)
    End Sub

    <Fact>
    Public Sub AdhesivePairNearAnEdgeHasReducedBondStrength()
        Run({"Combo92", "ACI 318-14", "Combo91", "B", "ComboBox51", "Grid", "Text1", "2", "Text8", "1", "Text9", "2",
             "Text10", "6", "Text12", "3", "Text13", "20", "Text14", "20", "Text15", "20", "CheckBox151", "False",
             "Combo1", "Adhesive", "Combo2", "ASTM A 307 Grade C", "Text2", "0.5", "Text3", "0.142", "Text4", "5", "Text5", "12",
             "ComboBox2", "YES", "Combo5", "Option 1", "TextBox1013", "3", "TextBox1018", "1"})
        Dim cNa = 10 * 0.5 * Math.Sqrt(650 / 1100)
        Dim ANa = (3 + 6 + cNa) * 2 * cNa
        Dim Nba = 200 * Math.PI * 0.5 * 5 / 1000
        Dim psiEd = 0.7 + 0.3 * 3 / cNa
        Assert.Equal(PHIctp * ANa / (2 * cNa) ^ 2 * psiEd * Nba, CDbl(Ta), 3)
        Assert.Equal(0.55 * PHIctp * 0.4 * Nba, CDbl(Tbasus), 3)
    End Sub

    <Fact>
    Public Sub SeismicUtilisationUnderAci318_11()
        ' half of the tension is seismic: Tcb carries PHIseis = 0.75; the utilisation is against the nominal strength
        Run(StudGroup, {"TextBox1013", "8", "TextBox1012", "50"})
        Assert.Equal(0.5, T_anchors_seis, 3)
        Assert.Equal(8 / (Tcb / (0.7 * 0.75)), CDbl(util_duct(2)), 3)
    End Sub

    <Fact>
    Public Sub SingleAnchorNearTheRightEdgeInShear()
        Run(SingleBolt)
        ' le = min(hef, 8da) = 4 in., ca1 = 6 in., AVc = AVco
        Assert.Equal(0.7 * Vb(4, 6), CDbl(VcbgX), 3)
        Assert.Equal("positive", ConcShNew.x_sh_dir)
    End Sub

    <Fact>
    Public Sub CloseSideEdgeAndThinMemberReduceShearBreakout()
        ' top edge 5 < 1.5ca1 = 9 and ha 7 < 9: AVc = (5 + 9) x 7
        Run(SingleBolt, {"Text14", "5", "Text5", "7", "Text4", "5"})
        Dim psiEd = 0.7 + 0.3 * 5 / 9, psiH = Math.Sqrt(9 / 7)
        Assert.Equal(0.7 * (14 * 7 / 162) * psiEd * psiH * Vb(4, 6), CDbl(VcbgX), 3)
    End Sub

    <Fact>
    Public Sub FarColumnGovernsWhenTheMemberIsNarrow()
        Dim report = Run({"Combo92", "ACI 318-14", "Combo91", "B", "ComboBox51", "Grid", "Text1", "4", "Text8", "2", "Text9", "2",
             "Text10", "6", "Text11", "6", "Text12", "20", "Text13", "5", "Text14", "4", "Text15", "4", "CheckBox151", "False",
             "Combo1", "Headed Bolt", "Combo2", "ASTM A 307 Grade C", "Text2", "0.5", "Text3", "0.142", "Text16", "0.291", "Text4", "6", "Text5", "8",
             "ComboBox2", "YES", "Combo5", "Option 1", "TextBox1022", "2"})
        ' the far column (ca1 = 5 + 6 = 11) takes all the shear; in the narrow member its ca1 is
        ' reduced to max(4/1.5, 8/1.5, 6/3) = 5.33 in.
        Assert.Equal(2, ConcShNew.Vx_act_anchs)
        Assert.Contains("ca1 = 5.33 in. is used", report)
        Dim ca1 = 8 / 1.5
        Assert.Equal(0.7 * (14 * 8 / (4.5 * ca1 ^ 2)) * (0.7 + 0.3 * 4 / (1.5 * ca1)) * Vb(4, ca1), CDbl(VcbgX), 2)
    End Sub

    ''' <summary>Three headed bolts in one row at 6 in., 5 in. from the right edge, under shear.</summary>
    Private Shared ReadOnly Row As String() = {
        "Combo92", "ACI 318-14", "Combo91", "B", "ComboBox51", "Grid", "Text1", "3", "Text8", "1", "Text9", "3",
        "Text10", "6", "Text12", "20", "Text13", "5", "Text14", "20", "Text15", "20", "CheckBox151", "False",
        "Combo1", "Headed Bolt", "Combo2", "ASTM A 307 Grade C", "Text2", "0.5", "Text3", "0.142", "Text16", "0.291", "Text4", "6", "Text5", "18",
        "ComboBox2", "YES", "Combo5", "Option 1", "TextBox1022", "2"}

    <Fact>
    Public Sub PerimeterOfOneRowIsAnalysedAsThatRow()
        Run(Row)
        Dim grid = VcbgX
        Run(Row, {"ComboBox51", "Perimeter"})
        Assert.Equal(grid, VcbgX)
    End Sub

    <Fact>
    Public Sub SideFaceBlowoutDoesNotApplyWhereHefIs2_5Ca1()
        ' two bolts in tension, 1.5 in. from the left edge; the bottom edge is exactly hef/2.5 = 2 in. away
        Dim report = Run(Row, {"Text1", "2", "Text8", "1", "Text9", "2", "Text12", "1.5", "Text13", "20", "Text15", "2", "Text4", "5",
                               "TextBox1013", "4", "TextBox1022", "0"})
        Assert.Contains("Critical anchor row is row 1 from the bottom edge", report)
        Assert.DoesNotContain("99999", report)
    End Sub

    <Fact>
    Public Sub TorsionCanMakeTheOppositeSenseGovern()
        ' +x shear with torsion loads the top row toward the left edge, which is the close one
        Run(StudGroup, {"Text12", "4", "TextBox153", "2", "TextBox1022", "0.2", "TextBox1026", "20"})
        Assert.True(Vuxtot > 0)
        Assert.Equal("negative", ConcShNew.x_sh_dir)
    End Sub

    ''' <summary>One expansion anchor, hef 3 in., 5 in. from the right edge, in cracked concrete under tension and shear; neither post-installed box ticked.</summary>
    Private Shared ReadOnly Expansion As String() = {
        "Combo92", "ACI 318-14", "Combo91", "B", "ComboBox51", "Grid", "Text1", "1", "Text8", "1", "Text9", "1",
        "Text12", "20", "Text13", "5", "Text14", "20", "Text15", "20", "CheckBox151", "False",
        "Combo1", "Expansion", "Combo2", "ASTM A 307 Grade C", "Text2", "0.5", "Text3", "0.142", "Text4", "3", "Text5", "8",
        "ComboBox2", "YES", "Combo5", "Option 1", "TextBox1013", "1", "TextBox1022", "0.5"}

    <Fact>
    Public Sub ExpansionAnchorWithDistanceSleeveUsesTwoDiameters()
        Run(Expansion, {"ComboBox2", "NO", "CheckBox132", "True"})
        Assert.Equal(1.0F, ConcShNew.Le)
        Assert.Equal(0.7 * 1.4 * Vb(1, 5), CDbl(VcbgX), 3)
    End Sub

    <Fact>
    Public Sub ExpansionAnchorWithBothBoxesUntickedInCrackedConcrete()
        ' a fresh form whose two post-installed boxes were never touched
        Dim report = Run(Expansion)
        Assert.Equal(3.0F, ConcShNew.Le)   ' min(hef, 8da)
        Assert.True(VcbgX > 0)
        Assert.Contains("Anchors are NOT qualified for use in cracked concrete.", report)
    End Sub
End Class
