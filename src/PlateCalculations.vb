''' <summary>
''' One anchor's position (in. from the plate centre) and forces. anchAllAnchors uses x, y, T, intension, V_x
''' and V_y; anchshearBO (ConcShNew) uses x, y, V_x, V_y and the torsion fields.
''' </summary>
Public Structure AnchorRecord
    Public x As Single
    Public y As Single
    Public T As Single          ' axial force, lbs, negative = tension
    Public intension As Boolean
    Public V_x As Single        ' shear, kips, signed as the loads
    Public V_y As Single
    Public V_dist As Single
    Public V_angle As Single
    Public V_trsn As Single
End Structure

''' <summary>
''' Base plate analysis. The plate is rigid, so strain varies linearly over it; the concrete under
''' it bears by the stress-strain curve of f'c, epsc0 and epscu, and the anchors are elastic
''' tension-only members of area Ase. The strain plane is iterated until the anchor tensions and
''' the concrete compression balance Nutot, Muxtot and Muytot, the axial load acting at the load
''' point (anchor centroid + PRECCX, PRECCY). Shear and torsion are spread as shear_torsion does.
''' Units: kips, in., ksi; anchor tensions in anchAllAnchors are lbs.
''' </summary>
Public Module PlateCalculations
    Private Const Es As Double = 29000     ' steel modulus, ksi
    Private Const Cells As Integer = 40     ' concrete integration cells per plate side

    Public anchAllAnchors() As AnchorRecord
    Public anchshearBO() As AnchorRecord
    Public T_anchors, T_max_anc, Tseis_All, T_anchors_seis As Single
    Public T_max_ancid As Integer
    Public NinT As Integer
    Public NEW_CA_ARR(3) As Single         ' edge distances of the tensioned anchors: top, bottom, right, left
    Public ca_min_T As Single
    Public Vxpos_tot, Vxneg_tot, Vypos_tot, Vyneg_tot As Single
    Public Vxpos_max, Vxneg_max, Vypos_max, Vyneg_max As Single
    Public Vxpos_max_id, Vxneg_max_id, Vypos_max_id, Vyneg_max_id As Integer
    Public Vx_anchors, Vy_anchors, Vxseis_All, Vyseis_All, Vx_anchors_seis, Vy_anchors_seis As Single

    Public Sub TestingIteration_2()
        PlaceAnchors()
        Dim xc, yc As Double
        For k As Integer = 1 To N
            xc += anchAllAnchors(k).x / N
            yc += anchAllAnchors(k).y / N
        Next

        ' Tension: total loads, then the seismic parts alone
        Dim forces As Double() = AnchorForces(Nutot, Muxtot, Muytot, xc + PRECCX, yc + PRECCY)
        If forces Is Nothing Then Exit Sub
        T_anchors = 0 : T_max_anc = 0 : T_max_ancid = 0 : NinT = 0
        For k As Integer = 1 To N
            anchAllAnchors(k).T = -forces(k) * 1000
            anchAllAnchors(k).intension = forces(k) > 0
            If forces(k) > 0 Then
                NinT += 1
                T_anchors -= forces(k)
                If -forces(k) < T_max_anc Then T_max_anc = -forces(k) : T_max_ancid = k
            End If
        Next
        Tseis_All = 0
        If Nuseism <> 0 Or Muxseism <> 0 Or Muyseism <> 0 Then
            Dim seismic As Double() = AnchorForces(Nuseism, Muxseism, Muyseism, xc + PRECCX, yc + PRECCY)
            If seismic Is Nothing Then Exit Sub
            For k As Integer = 1 To N
                Tseis_All -= Math.Max(seismic(k), 0)
            Next
        End If
        T_anchors_seis = If(T_anchors < 0, Tseis_All / T_anchors, 0)
        TensionEdges()

        ' Shear: direct shear shared equally, torsion about the anchor centroid
        Dim torsion As Double = Tutot - Vuxtot * PRECCY + Vuytot * PRECCX
        Dim sumR2 As Double
        For k As Integer = 1 To N
            sumR2 += (anchAllAnchors(k).x - xc) ^ 2 + (anchAllAnchors(k).y - yc) ^ 2
        Next
        Vxpos_tot = 0 : Vxneg_tot = 0 : Vypos_tot = 0 : Vyneg_tot = 0
        Vxpos_max = 0 : Vxneg_max = 0 : Vypos_max = 0 : Vyneg_max = 0
        Vxpos_max_id = 0 : Vxneg_max_id = 0 : Vypos_max_id = 0 : Vyneg_max_id = 0
        For k As Integer = 1 To N
            Dim dx As Double = anchAllAnchors(k).x - xc
            Dim dy As Double = anchAllAnchors(k).y - yc
            anchAllAnchors(k).V_x = Vuxtot / N - If(sumR2 > 0, torsion * dy / sumR2, 0)
            anchAllAnchors(k).V_y = Vuytot / N + If(sumR2 > 0, torsion * dx / sumR2, 0)
            Dim vx As Single = anchAllAnchors(k).V_x
            Dim vy As Single = anchAllAnchors(k).V_y
            If vx >= 0 Then Vxpos_tot += vx Else Vxneg_tot += vx
            If vy >= 0 Then Vypos_tot += vy Else Vyneg_tot += vy
            If vx > Vxpos_max Then Vxpos_max = vx : Vxpos_max_id = k
            If vx < Vxneg_max Then Vxneg_max = vx : Vxneg_max_id = k
            If vy > Vypos_max Then Vypos_max = vy : Vypos_max_id = k
            If vy < Vyneg_max Then Vyneg_max = vy : Vyneg_max_id = k
        Next
        Vx_anchors = Vuxtot
        Vy_anchors = Vuytot
        Vxseis_All = Vuxseism
        Vyseis_All = Vuyseism
        Vx_anchors_seis = If(Vx_anchors <> 0, Vxseis_All / Vx_anchors, 0)
        Vy_anchors_seis = If(Vy_anchors <> 0, Vyseis_All / Vy_anchors, 0)
    End Sub

    ''' <summary>Anchor 1 bottom-left to anchor N top-right, row by row; a perimeter layout keeps the outer rows and columns.</summary>
    Private Sub PlaceAnchors()
        ReDim anchAllAnchors(N)
        Dim X0 As Single = -(PLX / 2 + PLCLEFT) + CXLEFT
        Dim Y0 As Single = -(PLY / 2 + PLCBOTTOM) + CYBOTTOM
        Dim k As Integer = 1
        For i As Integer = 1 To NROW
            For j As Integer = 1 To NCOL
                If arrtype = "Perimeter" And i > 1 And i < NROW And j > 1 And j < NCOL Then Continue For
                anchAllAnchors(k).x = X0 + (j - 1) * SX
                anchAllAnchors(k).y = Y0 + (i - 1) * SY
                k += 1
            Next
        Next
    End Sub

    ''' <summary>Edge distances of the anchors in tension (all anchors when there is none).</summary>
    Private Sub TensionEdges()
        Dim first As AnchorRecord = anchAllAnchors(1)
        Dim last As AnchorRecord = anchAllAnchors(N)
        Dim top As Double = Double.MinValue, bottom As Double = Double.MaxValue, right As Double = Double.MinValue, left As Double = Double.MaxValue
        For k As Integer = 1 To N
            Dim a As AnchorRecord = anchAllAnchors(k)
            If T_anchors < 0 And Not a.intension Then Continue For
            top = Math.Max(top, a.y) : bottom = Math.Min(bottom, a.y)
            right = Math.Max(right, a.x) : left = Math.Min(left, a.x)
        Next
        If T_anchors >= 0 Then NinT = N
        NEW_CA_ARR(0) = last.y + CYTOP - top
        NEW_CA_ARR(1) = bottom - (first.y - CYBOTTOM)
        NEW_CA_ARR(2) = last.x + CXRIGHT - right
        NEW_CA_ARR(3) = left - (first.x - CXLEFT)
        ca_min_T = Math.Min(Math.Min(NEW_CA_ARR(0), NEW_CA_ARR(1)), Math.Min(NEW_CA_ARR(2), NEW_CA_ARR(3)))
    End Sub

    ''' <summary>
    ''' Anchor tensions (kips, index 1..N) for an axial load nu (tension positive) at (xl, yl) and moments mux
    ''' (positive compresses the top edge) and muy (positive compresses the right edge). Sets CompAbort and
    ''' tells the user when no equilibrium is found; returns Nothing then.
    ''' </summary>
    Private Function AnchorForces(ByVal nu As Double, ByVal mux As Double, ByVal muy As Double, ByVal xl As Double, ByVal yl As Double) As Double()
        Dim forces(N) As Double
        If ifplate = "NO" Then
            For k As Integer = 1 To N
                forces(k) = Math.Max(nu, 0) / N
            Next
            Return forces
        End If
        ' Loads about the plate centre
        Dim target As Double() = {nu, mux - nu * yl, muy - nu * xl}
        Dim fcKsi As Double = Fc / 1000
        Dim scale As Double = fcKsi * PLX * PLY
        ' Unknowns: strain at the centre and at the top and right plate edges' offsets
        Dim Ec As Double = 57 * Math.Sqrt(Fc)
        Dim u As Double() = {nu / (Ec * PLX * PLY), -target(1) / (Ec * PLX * PLY ^ 3 / 12) * PLY / 2, -target(2) / (Ec * PLY * PLX ^ 3 / 12) * PLX / 2}
        Dim r As Double() = Residual(u, target, scale, Nothing)
        Dim damping As Double = 0.001
        For iteration As Integer = 1 To 300
            If Norm(r) < 0.000001 Then Exit For
            Dim jac(2, 2) As Double
            For c As Integer = 0 To 2
                Dim step1 As Double = 0.0000001 + Math.Abs(u(c)) * 0.000001
                Dim up As Double() = CType(u.Clone(), Double())
                up(c) += step1
                Dim rp As Double() = Residual(up, target, scale, Nothing)
                For i As Integer = 0 To 2
                    jac(i, c) = (rp(i) - r(i)) / step1
                Next
            Next
            ' Levenberg-Marquardt step: (JtJ + damping diag) du = -Jt r
            Dim a(2, 2) As Double, b(2) As Double
            For i As Integer = 0 To 2
                For j As Integer = 0 To 2
                    For m As Integer = 0 To 2
                        a(i, j) += jac(m, i) * jac(m, j)
                    Next
                Next
                For m As Integer = 0 To 2
                    b(i) -= jac(m, i) * r(m)
                Next
            Next
            Dim accepted As Boolean = False
            For tries As Integer = 1 To 20
                Dim trial(2, 2) As Double
                For i As Integer = 0 To 2
                    For j As Integer = 0 To 2
                        trial(i, j) = a(i, j) + If(i = j, damping * (a(i, i) + 0.000000000001), 0)
                    Next
                Next
                Dim du As Double() = Solve3(trial, b)
                Dim un As Double() = {u(0) + du(0), u(1) + du(1), u(2) + du(2)}
                Dim rn As Double() = Residual(un, target, scale, Nothing)
                If Norm(rn) < Norm(r) Then
                    u = un : r = rn
                    damping = Math.Max(damping / 10, 0.0000000001)
                    accepted = True
                    Exit For
                End If
                damping *= 10
            Next
            If Not accepted Then Exit For
        Next
        If Norm(r) >= 0.000001 Then Return Abort("The base plate analysis found no equilibrium for the applied axial load and moments. Please check the loads and the base plate dimensions.")
        ' The greatest concrete compression is at a plate corner.
        Dim worst As Double = 0
        For Each sx As Integer In {-1, 1}
            For Each sy As Integer In {-1, 1}
                worst = Math.Min(worst, u(0) + sx * u(2) + sy * u(1))
            Next
        Next
        If -worst > epscu Then Return Abort("The concrete under the base plate would be strained beyond its crushing strain (" & epscu & "). Please increase the base plate size or reduce the loads.")
        Residual(u, target, scale, forces)
        Return forces
    End Function

    Private Function Abort(ByVal message As String) As Double()
        CompAbort = True
        MsgBox(message, MsgBoxStyle.Exclamation, "Base Plate Analysis")
        Return Nothing
    End Function

    ''' <summary>Concrete stress (ksi, compression positive) at a compressive strain.</summary>
    Private Function ConcreteStress(ByVal strain As Double) As Double
        Dim fcKsi As Double = Fc / 1000
        If strain <= epsc0 Then Return fcKsi * (2 * strain / epsc0 - (strain / epsc0) ^ 2)
        Return fcKsi * Math.Max(1 - 0.15 * (strain - epsc0) / (epscu - epsc0), 0)
    End Function

    ''' <summary>Internal minus applied resultants, scaled; fills forces (anchor tensions, kips) when given.</summary>
    Private Function Residual(ByVal u As Double(), ByVal target As Double(), ByVal scale As Double, ByVal forces As Double()) As Double()
        Dim nInt, mxInt, myInt As Double
        Dim dx As Double = PLX / Cells, dy As Double = PLY / Cells
        For i As Integer = 0 To Cells - 1
            Dim x As Double = -PLX / 2 + (i + 0.5) * dx
            For j As Integer = 0 To Cells - 1
                Dim y As Double = -PLY / 2 + (j + 0.5) * dy
                Dim strain As Double = u(0) + u(2) * x / (PLX / 2) + u(1) * y / (PLY / 2)
                If strain < 0 Then
                    Dim f As Double = -ConcreteStress(-strain) * dx * dy
                    nInt += f : mxInt -= f * y : myInt -= f * x
                End If
            Next
        Next
        For k As Integer = 1 To N
            Dim a As AnchorRecord = anchAllAnchors(k)
            Dim strain As Double = u(0) + u(2) * a.x / (PLX / 2) + u(1) * a.y / (PLY / 2)
            Dim f As Double = If(strain > 0, Es * Ase * strain, 0)
            If forces IsNot Nothing Then forces(k) = f
            nInt += f : mxInt -= f * a.y : myInt -= f * a.x
        Next
        Return {(nInt - target(0)) / scale, (mxInt - target(1)) / (scale * PLY / 2), (myInt - target(2)) / (scale * PLX / 2)}
    End Function

    Private Function Norm(ByVal r As Double()) As Double
        Return Math.Sqrt(r(0) ^ 2 + r(1) ^ 2 + r(2) ^ 2)
    End Function

    Private Function Solve3(ByVal a(,) As Double, ByVal b As Double()) As Double()
        Dim det As Double = Det3(a)
        Dim x(2) As Double
        For c As Integer = 0 To 2
            Dim m(2, 2) As Double
            For i As Integer = 0 To 2
                For j As Integer = 0 To 2
                    m(i, j) = If(j = c, b(i), a(i, j))
                Next
            Next
            x(c) = Det3(m) / det
        Next
        Return x
    End Function

    Private Function Det3(ByVal a(,) As Double) As Double
        Return a(0, 0) * (a(1, 1) * a(2, 2) - a(1, 2) * a(2, 1)) - a(0, 1) * (a(1, 0) * a(2, 2) - a(1, 2) * a(2, 0)) + a(0, 2) * (a(1, 0) * a(2, 1) - a(1, 1) * a(2, 0))
    End Function
End Module
