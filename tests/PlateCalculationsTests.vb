<Collection("GUI")>
Public Class PlateCalculationsTests
    ''' <summary>2 x 2 anchors at 6 in. (Ase 0.196 in.², f'c 4000), 12 in. from every edge, on a 10 x 10 in. plate; loads in kips and kip-in.</summary>
    Private Shared Sub Layout(ByVal plate As Boolean, Optional ByVal nu As Double = 0, Optional ByVal mux As Double = 0, Optional ByVal muy As Double = 0, Optional ByVal vux As Double = 0, Optional ByVal vuy As Double = 0, Optional ByVal tu As Double = 0)
        N = 4 : NROW = 2 : NCOL = 2 : SX = 6 : SY = 6 : arrtype = "Grid"
        CXLEFT = 12 : CXRIGHT = 12 : CYTOP = 12 : CYBOTTOM = 12
        PLX = 10 : PLY = 10 : PLCLEFT = 10 : PLCRIGHT = 10 : PLCTOP = 10 : PLCBOTTOM = 10
        ifplate = If(plate, "YES", "NO") : PRECCX = 0 : PRECCY = 0
        Fc = 4000 : epsc0 = 0.002 : epscu = 0.003 : Ase = 0.196
        Nutot = nu : Muxtot = mux : Muytot = muy : Vuxtot = vux : Vuytot = vuy : Tutot = tu
        Nuseism = 0 : Muxseism = 0 : Muyseism = 0 : Vuxseism = 0 : Vuyseism = 0 : Tuseism = 0
        CompAbort = False
    End Sub

    <Fact>
    Public Sub ConcentricTensionIsSharedEqually()
        Layout(False, nu:=8)
        Nuseism = 2
        TestingIteration_2()
        For k = 1 To 4
            Assert.Equal(-2000, anchAllAnchors(k).T, 1)
            Assert.True(anchAllAnchors(k).intension)
        Next
        Assert.Equal({-3.0F, -3.0F, 3.0F, 3.0F}, {anchAllAnchors(1).x, anchAllAnchors(1).y, anchAllAnchors(4).x, anchAllAnchors(4).y})
        Assert.Equal(-8, T_anchors, 3)
        Assert.Equal(-2, T_max_anc, 3)
        Assert.Equal(4, NinT)
        Assert.Equal(0.25, T_anchors_seis, 3)
        Assert.Equal(12, ca_min_T)
    End Sub

    <Fact>
    Public Sub MomentPutsTheFarAnchorsInTensionAgainstConcreteCompression()
        ' positive Mux compresses the top edge; 10 kips of compression
        Layout(True, nu:=-10, mux:=60)
        TestingIteration_2()
        Assert.False(CompAbort)
        Assert.True(anchAllAnchors(1).intension And anchAllAnchors(2).intension)
        Assert.False(anchAllAnchors(3).intension Or anchAllAnchors(4).intension)
        Assert.Equal(2, NinT)
        ' the concrete takes the load and the anchor tension, C = T + 10, and with the anchors
        ' (y = -3) balances the moment about the plate centre: its resultant lies in the top part
        Dim tension = -T_anchors
        Dim concreteAt = (60 - 3 * tension) / (tension + 10)
        Assert.InRange(concreteAt, 3.0, 5.0)
        ' Edge distances of the tensioned row: the top one is measured from the bottom row
        Assert.Equal({18.0F, 12.0F, 12.0F, 12.0F}, NEW_CA_ARR)
    End Sub

    <Fact>
    Public Sub AxialLoadAtTheLoadPointBalances()
        Layout(True, nu:=6, muy:=-10)
        TestingIteration_2()
        ' negative Muy compresses the left edge: the right anchors carry more
        Assert.True(anchAllAnchors(2).T < anchAllAnchors(1).T)
        Assert.Equal(anchAllAnchors(2).T, anchAllAnchors(4).T, 1)
        ' the anchors take the whole axial load and more (the concrete bears the rest of the moment)
        Assert.True(-T_anchors >= 6 - 0.001)
        Assert.Equal(0, T_max_ancid Mod 2)
    End Sub

    <Fact>
    Public Sub ShearAndTorsionGoToTheAnchorsByDistance()
        Layout(True, vux:=2, vuy:=1, tu:=6)
        PRECCX = 1
        Vuxseism = 1
        TestingIteration_2()
        ' torsion about the centroid: 6 + 1 x 1 = 7 kip-in.; each anchor is 4.24 in. away, sum r² = 72
        Dim t = 7.0 / 72
        Assert.Equal(0.5 - t * -3, anchAllAnchors(1).V_x, 3)   ' below the centroid: more +x
        Assert.Equal(0.25 + t * -3, anchAllAnchors(1).V_y, 3)  ' left of the centroid: less +y
        Assert.Equal(0.5 - t * 3, anchAllAnchors(4).V_x, 3)
        Assert.Equal(0.25 + t * 3, anchAllAnchors(4).V_y, 3)
        Assert.Equal(2, Vxpos_tot + Vxneg_tot, 3)
        Assert.Equal(1, Vypos_tot + Vyneg_tot, 3)
        Assert.Equal(0.25 + t * -3, Vyneg_max, 3)
        Assert.Equal(1, Vxpos_max_id)
        Assert.Equal(0.5, Vx_anchors_seis, 3)
        Assert.Equal(0, T_anchors)
    End Sub

    <Fact>
    Public Sub LoadBeyondTheConcreteAbortsTheRun()
        Gui.Run(Sub()
                    Layout(True, nu:=-2000)
                    Gui.Messages.Clear()
                    TestingIteration_2()
                    Assert.True(CompAbort)
                    Assert.Contains("no equilibrium", String.Join(" ", Gui.Messages))
                End Sub)
    End Sub
End Class
