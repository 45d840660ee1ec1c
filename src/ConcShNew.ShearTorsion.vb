' Spreads a design shear and torsion over a rectangular anchor grid or perimeter group, then sums
' up the anchors loaded in one chosen direction. shear_torsion builds the anchor coordinates in
' anchshearBO and splits the direct shear equally among them. It then adds torsion about the group
' centroid in proportion to each anchor's distance from it. Only anchors whose component along the
' direction has the requested sign are kept. From those, it writes to the module's public fields
' the resultant, its eccentricity, the most loaded anchor, and the share, count, spacing and edge
' distances of the front line and the two side lines. Callers read these fields after a call,
' because each call overwrites most of them.
Partial Public Module ConcShNew
    ''' <summary>
    ''' Sum of the direction component over the anchors counted as loaded. It is negative for xneg
    ''' and yneg, and it is the divisor for eccn and the gfactor fields.
    ''' </summary>
    Public V_applied As Single
    ''' <summary>
    ''' Largest component along x among loaded anchors (most negative for xneg) and where that
    ''' anchor sits. For xpos the later anchor wins a tie, because the test uses &gt;=.
    ''' </summary>
    Public Vx_max_temp As Single
    Public Vx_max_tempx As Single
    Public Vx_max_tempy As Single
    ''' <summary>
    ''' Same as the Vx group but for y. Vy_max_tempx and Vy_max_tempy are written only for ypos and
    ''' yneg, so an x-direction call leaves their earlier values in place.
    ''' </summary>
    Public Vy_max_temp As Single
    Public Vy_max_tempx As Single
    Public Vy_max_tempy As Single
    ''' <summary>
    ''' Indices into anchAllAnchors whose coordinates exactly equal the stored maximum locations. If
    ''' no anchor matches, the index keeps its previous value.
    ''' </summary>
    Public Vx_max_temp_id As Integer
    Public Vy_max_temp_id As Integer
    ''' <summary>
    ''' Moment of the loaded components about the loaded anchors' own centroid, divided by
    ''' V_applied. This gives the offset of their resultant across the load direction.
    ''' </summary>
    Public eccn As Single
    ''' <summary>
    ''' Share of V_applied carried by the front line (gfactor) and by the two side lines. All three
    ''' become 1 when the side lines are too closely spaced to count.
    ''' </summary>
    Public gfactor As Single
    Public gfactor21 As Single
    Public gfactor22 As Single
    ''' <summary>
    ''' Anchor counts on the front line (NLine2) and the two side lines.
    ''' </summary>
    Public NLine2 As Integer
    Public NLine11 As Integer
    Public NLine12 As Integer
    ''' <summary>
    ''' Spacing along each line, found as its span divided by its count minus one. It stays 0 when
    ''' the line spans no distance.
    ''' </summary>
    Public S2 As Single
    Public S11 As Single
    Public S12 As Single
    ''' <summary>
    ''' Distances from the front line to the edge ahead (CA11), and from that line's two end anchors
    ''' to the edges beside it. Each edge is taken at half the plate size plus its PLC offset from
    ''' the origin.
    ''' </summary>
    Public CA11 As Single
    Public CA21 As Single
    Public CA22 As Single
    ''' <summary>
    ''' Edge distances for the side line at the larger coordinate. Each one is a distance ahead
    ''' across the load, then the distances from the line's two end anchors.
    ''' </summary>
    Public P1CA11 As Single
    Public P1CA21 As Single
    Public P1CA22 As Single
    ''' <summary>
    ''' Edge distances for the side line at the smaller coordinate, in the same order as the P1
    ''' fields.
    ''' </summary>
    Public P2CA11 As Single
    Public P2CA21 As Single
    Public P2CA22 As Single

    ''' <summary>
    ''' direction must be "xpos", "xneg", "ypos" or "yneg"; any other string builds the anchors but
    ''' computes no edge results. start_ind multiplies the SX and SY steps, so its sign decides
    ''' which way rows and columns run from X0, Y0. The method relies on arrtype, NROW, NCOL, SX,
    ''' SY, Tutot, the PLC offsets and the Module1 totals being set beforehand.
    ''' </summary>
    Private Sub shear_torsion(ByVal nrow1 As Integer, ByVal ncol1 As Integer, ByVal X0 As Single, ByVal Y0 As Single, ByVal start_ind As Integer, ByVal direction As String)
        Dim index2 As Integer
        Dim PLX As Single = Module1.PLX
        Dim PLY As Single = Module1.PLY
        Dim Vu2 As Single = Module1.Vuxtot
        Dim Vu3 As Single = Module1.Vuytot
        Dim T_avg As Single
        Dim precc_x2 As Single = Module1.PRECCX
        Dim precc_y2 As Single = Module1.PRECCY
        ' If the real shear does not point in the checked direction, a token 0.1 in that direction
        ' is used instead. The eccentricity that would turn this shear into torsion is also
        ' dropped, so the loaded set then comes mostly from Tutot.
        If direction = "xpos" And Vu2 <= 0 Then
            Vu2 = 0.1
            precc_y2 = 0
        End If
        If direction = "xneg" And Vu2 >= 0 Then
            Vu2 = -0.1
            precc_y2 = 0
        End If
        If direction = "ypos" And Vu3 <= 0 Then
            Vu3 = 0.1
            precc_x2 = 0
        End If
        If direction = "yneg" And Vu3 >= 0 Then
            Vu3 = -0.1
            precc_x2 = 0
        End If
        ' A perimeter of one row or one column has no interior, so it counts as a grid.
        If arrtype = "Grid" Or NROW = 1 Or NCOL = 1 Then
            index2 = nrow1 * ncol1
        ElseIf arrtype = "Perimeter" Then
            ' Counts the edge anchors only. For example, 4 by 4 gives 16 - 4 = 12. With nrow1 = 3
            ' < NROW = 4 and NCOL = 4, it gives 3*4 - 1*2 - 2 = 8: a full first row of 4, then 2
            ' end anchors in each of rows 2 and 3.
            index2 = nrow1 * ncol1 - (nrow1 - 2) * (ncol1 - 2)
            If nrow1 < NROW Then
                index2 = index2 - (NCOL - 2)
            ElseIf ncol1 < NCOL Then
                index2 = index2 - (NROW - 2)
            End If
        End If
        ' Index 0 is left unused and anchors fill 1 to index2, which is why every loop runs to
        ' Count - 1.
        ReDim anchshearBO(index2)
        Dim X_max_temp As Single
        Dim X_min_temp As Single
        Dim Y_max_temp As Single
        Dim Y_min_temp As Single
        Dim x_pass As Single
        Dim y_pass As Single
        Dim anchor_count_ext As Integer
        Dim s_shear As Single
        Dim thetax As Single
        Dim x_max_line As Single
        Dim x_min_line As Single
        Dim y_max_line As Single
        Dim y_min_line As Single
        Dim V_avg_anglex As Single
        Dim V_avg_angley As Single
        Dim sumVx As Single
        Dim sumVy As Single
        Dim k As Integer = 1
        If arrtype = "Perimeter" Then
            For row As Integer = 1 To nrow1
                For column As Integer = 1 To ncol1
                    ' The tests use the global NROW and NCOL, so a partial build whose last row is
                    ' below NROW keeps only that row's end columns, which matches the reduced
                    ' count above.
                    If (row = 1) Or (row = NROW) Then
                        anchshearBO(k).x = X0 + start_ind * (column - 1) * SX
                        anchshearBO(k).y = Y0 + start_ind * (row - 1) * SY
                    ElseIf (column = 1) Or (column = NCOL) Then
                        anchshearBO(k).x = X0 + start_ind * (column - 1) * SX
                        anchshearBO(k).y = Y0 + start_ind * (row - 1) * SY
                    Else
                        Continue For
                    End If
                    k = k + 1
                Next
            Next
        Else
            For row As Integer = 1 To nrow1
                For column As Integer = 1 To ncol1
                    anchshearBO(k).x = X0 + start_ind * (column - 1) * SX
                    anchshearBO(k).y = Y0 + start_ind * (row - 1) * SY
                    k = k + 1
                Next
            Next
        End If
        ' These sums hold coordinates here, not shears, and give the centroid of the whole group.
        sumVx = 0.0
        sumVy = 0.0
        anchor_count_ext = 0
        For k = 1 To anchshearBO.Count - 1
            ' Each anchor starts with an equal share of the direct shear.
            anchshearBO(k).V_x = Vu2 / (anchshearBO.Count - 1)
            anchshearBO(k).V_y = Vu3 / (anchshearBO.Count - 1)
            sumVx = sumVx + anchshearBO(k).x
            sumVy = sumVy + anchshearBO(k).y
        Next
        x_pass = sumVx / (anchshearBO.Count - 1)
        y_pass = sumVy / (anchshearBO.Count - 1)
        ' Shear acting off the group's reference point adds torsion about the centroid. The sign
        ' pairs Vu2 with precc_y2 and Vu3 with precc_x2.
        If direction = "xpos" Or direction = "xneg" Then
            T_avg = Tutot - Vu2 * precc_y2
        Else
            T_avg = Tutot + Vu3 * precc_x2
        End If
        s_shear = 0.0
        For k = 1 To anchshearBO.Count - 1
            anchshearBO(k).V_dist = Math.Sqrt(Math.Abs(x_pass - anchshearBO(k).x) ^ 2 + Math.Abs(y_pass - anchshearBO(k).y) ^ 2)
            ' A zero distance is replaced because V_dist(1) is a divisor below. An anchor at the
            ' centroid then takes almost no torsion.
            If anchshearBO(k).V_dist = 0 Then
                anchshearBO(k).V_dist = 0.00000001
            End If
            ' Sums d squared over d of anchor 1. Example: anchors at the corners of a 4 by 4
            ' square each have d = 2.828, so s_shear = 4 * 8 / 2.828 = 11.31.
            s_shear = s_shear + anchshearBO(k).V_dist * (anchshearBO(k).V_dist / (anchshearBO(1).V_dist))
            ' This angle makes sin equal to |dx|/d and cos equal to |dy|/d, so the torsion force
            ' is perpendicular to the radius. With dy = 0 the angle is about pi/2 and the force is
            ' all in y. With dx = 0, the floating-point division gives infinity and the force is
            ' all in x.
            If Math.Abs(y_pass - anchshearBO(k).y) = 0 Then
                anchshearBO(k).V_angle = Math.PI / 2 - Math.Atan(0.00000001 / Math.Abs(x_pass - anchshearBO(k).x))
            Else
                anchshearBO(k).V_angle = Math.PI / 2 - Math.Atan(Math.Abs(y_pass - anchshearBO(k).y) / Math.Abs(x_pass - anchshearBO(k).x))
            End If
        Next
        V_applied = 0.0
        ' The ±1000 starting values assume every coordinate lies inside that range.
        X_max_temp = -1000.0
        X_min_temp = 1000.0
        Y_max_temp = -1000.0
        Y_min_temp = 1000.0
        sumVx = 0.0
        sumVy = 0.0
        Vx_max_temp = 0.0
        Vy_max_temp = 0.0
        For k = 1 To anchshearBO.Count - 1
            If k = 1 Then
                ' Gives T*d/sum of d squared for each anchor. In the square example with T = 16:
                ' 16 / 11.31 = 1.414 for every corner.
                anchshearBO(k).V_trsn = T_avg / s_shear
            Else
                anchshearBO(k).V_trsn = anchshearBO(1).V_trsn * (anchshearBO(k).V_dist / anchshearBO(1).V_dist)
            End If
            ' The signs rotate positive torsion counterclockwise. An anchor exactly on the
            ' centroid's vertical or horizontal line gets no torsion in that component.
            If anchshearBO(k).x > x_pass Then
                anchshearBO(k).V_y = anchshearBO(k).V_y + anchshearBO(k).V_trsn * Math.Sin(anchshearBO(k).V_angle)
            ElseIf anchshearBO(k).x < x_pass Then
                anchshearBO(k).V_y = anchshearBO(k).V_y - anchshearBO(k).V_trsn * Math.Sin(anchshearBO(k).V_angle)
            End If
            If anchshearBO(k).y > y_pass Then
                anchshearBO(k).V_x = anchshearBO(k).V_x - anchshearBO(k).V_trsn * Math.Cos(anchshearBO(k).V_angle)
            ElseIf anchshearBO(k).y < y_pass Then
                anchshearBO(k).V_x = anchshearBO(k).V_x + anchshearBO(k).V_trsn * Math.Cos(anchshearBO(k).V_angle)
            End If
            ' An anchor is loaded when its component points the checked way. Zero counts as loaded
            ' for xpos and ypos, but not for xneg and yneg.
            If direction = "xpos" Then
                If anchshearBO(k).V_x >= 0 Then
                    V_applied = V_applied + anchshearBO(k).V_x
                    anchor_count_ext = anchor_count_ext + 1
                    sumVx = sumVx + anchshearBO(k).x
                    sumVy = sumVy + anchshearBO(k).y
                    If anchshearBO(k).x >= X_max_temp Then
                        X_max_temp = anchshearBO(k).x
                    End If
                    If anchshearBO(k).x < X_min_temp Then
                        X_min_temp = anchshearBO(k).x
                    End If
                    If anchshearBO(k).y >= Y_max_temp Then
                        Y_max_temp = anchshearBO(k).y
                    End If
                    If anchshearBO(k).y < Y_min_temp Then
                        Y_min_temp = anchshearBO(k).y
                    End If
                    If anchshearBO(k).V_x >= Vx_max_temp Then
                        Vx_max_temp = anchshearBO(k).V_x
                        Vx_max_tempx = anchshearBO(k).x
                        Vx_max_tempy = anchshearBO(k).y
                    End If
                End If
            End If
            If direction = "xneg" Then
                If anchshearBO(k).V_x < 0 Then
                    V_applied = V_applied + anchshearBO(k).V_x
                    anchor_count_ext = anchor_count_ext + 1
                    sumVx = sumVx + anchshearBO(k).x
                    sumVy = sumVy + anchshearBO(k).y
                    If anchshearBO(k).x >= X_max_temp Then
                        X_max_temp = anchshearBO(k).x
                    End If
                    If anchshearBO(k).x < X_min_temp Then
                        X_min_temp = anchshearBO(k).x
                    End If
                    If anchshearBO(k).y >= Y_max_temp Then
                        Y_max_temp = anchshearBO(k).y
                    End If
                    If anchshearBO(k).y < Y_min_temp Then
                        Y_min_temp = anchshearBO(k).y
                    End If
                    ' For negative directions the strict < keeps the most negative component, and
                    ' the first anchor wins a tie.
                    If anchshearBO(k).V_x < Vx_max_temp Then
                        Vx_max_temp = anchshearBO(k).V_x
                        Vx_max_tempx = anchshearBO(k).x
                        Vx_max_tempy = anchshearBO(k).y
                    End If
                End If
            End If
            If direction = "ypos" Then
                If anchshearBO(k).V_y >= 0 Then
                    V_applied = V_applied + anchshearBO(k).V_y
                    anchor_count_ext = anchor_count_ext + 1
                    sumVx = sumVx + anchshearBO(k).x
                    sumVy = sumVy + anchshearBO(k).y
                    If anchshearBO(k).x >= X_max_temp Then
                        X_max_temp = anchshearBO(k).x
                    End If
                    If anchshearBO(k).x < X_min_temp Then
                        X_min_temp = anchshearBO(k).x
                    End If
                    If anchshearBO(k).y >= Y_max_temp Then
                        Y_max_temp = anchshearBO(k).y
                    End If
                    If anchshearBO(k).y < Y_min_temp Then
                        Y_min_temp = anchshearBO(k).y
                    End If
                    If anchshearBO(k).V_y >= Vy_max_temp Then
                        Vy_max_temp = anchshearBO(k).V_y
                        Vy_max_tempx = anchshearBO(k).x
                        Vy_max_tempy = anchshearBO(k).y
                    End If
                End If
            End If
            If direction = "yneg" Then
                If anchshearBO(k).V_y < 0 Then
                    V_applied = V_applied + anchshearBO(k).V_y
                    anchor_count_ext = anchor_count_ext + 1
                    sumVx = sumVx + anchshearBO(k).x
                    sumVy = sumVy + anchshearBO(k).y
                    If anchshearBO(k).x >= X_max_temp Then
                        X_max_temp = anchshearBO(k).x
                    End If
                    If anchshearBO(k).x < X_min_temp Then
                        X_min_temp = anchshearBO(k).x
                    End If
                    If anchshearBO(k).y >= Y_max_temp Then
                        Y_max_temp = anchshearBO(k).y
                    End If
                    If anchshearBO(k).y < Y_min_temp Then
                        Y_min_temp = anchshearBO(k).y
                    End If
                    If anchshearBO(k).V_y < Vy_max_temp Then
                        Vy_max_temp = anchshearBO(k).V_y
                        Vy_max_tempx = anchshearBO(k).x
                        Vy_max_tempy = anchshearBO(k).y
                    End If
                End If
            End If
        Next
        ' Finds the global anchor sitting at each maximum location by exact coordinate match. A
        ' later match overwrites an earlier one.
        For i As Integer = 1 To anchAllAnchors.Count - 1
            If anchAllAnchors(i).x = Vx_max_tempx Then
                If anchAllAnchors(i).y = Vx_max_tempy Then
                    Vx_max_temp_id = i
                End If
            End If
            If anchAllAnchors(i).x = Vy_max_tempx Then
                If anchAllAnchors(i).y = Vy_max_tempy Then
                    Vy_max_temp_id = i
                End If
            End If
        Next
        ' The centroid is recomputed over the loaded anchors only, to use as the lever-arm origin
        ' for eccn.
        x_pass = sumVx / anchor_count_ext
        y_pass = sumVy / anchor_count_ext
        thetax = 0.0
        gfactor = 0.0
        gfactor21 = 0.0
        gfactor22 = 0.0
        NLine2 = 0
        NLine11 = 0
        NLine12 = 0
        x_max_line = -1000.0
        x_min_line = 1000.0
        y_max_line = -1000.0
        y_min_line = 1000.0
        ' In x directions V_avg_angley and V_avg_anglex hold the largest and smallest x on the
        ' Y_min_temp row. In y directions they hold y on the X_min_temp column.
        V_avg_angley = -1000.0
        V_avg_anglex = 1000.0
        For k = 1 To anchshearBO.Count - 1
            If direction = "xpos" Then
                If anchshearBO(k).V_x >= 0 Then
                    ' Each loaded anchor adds its component times its offset across the load
                    ' direction.
                    thetax = thetax + anchshearBO(k).V_x * (anchshearBO(k).y - y_pass)
                    ' The front line is the loaded column farthest along +x. In x directions
                    ' x_max_line and x_min_line collect the y extent of that column.
                    If anchshearBO(k).x = X_max_temp Then
                        NLine2 = NLine2 + 1
                        gfactor = gfactor + anchshearBO(k).V_x
                        If anchshearBO(k).y >= x_max_line Then
                            x_max_line = anchshearBO(k).y
                        End If
                        If anchshearBO(k).y < x_min_line Then
                            x_min_line = anchshearBO(k).y
                        End If
                    End If
                    ' The top and bottom loaded rows are the side lines. Their x extents go to
                    ' y_max_line/y_min_line and to the V_avg pair.
                    If anchshearBO(k).y = Y_max_temp Then
                        NLine11 = NLine11 + 1
                        gfactor21 = gfactor21 + anchshearBO(k).V_x
                        If anchshearBO(k).x >= y_max_line Then
                            y_max_line = anchshearBO(k).x
                        End If
                        If anchshearBO(k).x < y_min_line Then
                            y_min_line = anchshearBO(k).x
                        End If
                    End If
                    If anchshearBO(k).y = Y_min_temp Then
                        NLine12 = NLine12 + 1
                        gfactor22 = gfactor22 + anchshearBO(k).V_x
                        If anchshearBO(k).x >= V_avg_angley Then
                            V_avg_angley = anchshearBO(k).x
                        End If
                        If anchshearBO(k).x < V_avg_anglex Then
                            V_avg_anglex = anchshearBO(k).x
                        End If
                    End If
                End If
            End If
            If direction = "xneg" Then
                If anchshearBO(k).V_x < 0 Then
                    thetax = thetax + anchshearBO(k).V_x * (anchshearBO(k).y - y_pass)
                    If anchshearBO(k).x = X_min_temp Then
                        NLine2 = NLine2 + 1
                        gfactor = gfactor + anchshearBO(k).V_x
                        If anchshearBO(k).y >= x_max_line Then
                            x_max_line = anchshearBO(k).y
                        End If
                        If anchshearBO(k).y < x_min_line Then
                            x_min_line = anchshearBO(k).y
                        End If
                    End If
                    If anchshearBO(k).y = Y_max_temp Then
                        NLine11 = NLine11 + 1
                        gfactor21 = gfactor21 + anchshearBO(k).V_x
                        If anchshearBO(k).x >= y_max_line Then
                            y_max_line = anchshearBO(k).x
                        End If
                        If anchshearBO(k).x < y_min_line Then
                            y_min_line = anchshearBO(k).x
                        End If
                    End If
                    If anchshearBO(k).y = Y_min_temp Then
                        NLine12 = NLine12 + 1
                        gfactor22 = gfactor22 + anchshearBO(k).V_x
                        If anchshearBO(k).x >= V_avg_angley Then
                            V_avg_angley = anchshearBO(k).x
                        End If
                        If anchshearBO(k).x < V_avg_anglex Then
                            V_avg_anglex = anchshearBO(k).x
                        End If
                    End If
                End If
            End If
            ' For y directions the roles swap. The front line is a row, and the side lines are the
            ' X_max_temp and X_min_temp columns.
            If direction = "ypos" Then
                If anchshearBO(k).V_y >= 0 Then
                    thetax = thetax + anchshearBO(k).V_y * (anchshearBO(k).x - x_pass)
                    If anchshearBO(k).y = Y_max_temp Then
                        NLine2 = NLine2 + 1
                        gfactor = gfactor + anchshearBO(k).V_y
                        If anchshearBO(k).x >= x_max_line Then
                            x_max_line = anchshearBO(k).x
                        End If
                        If anchshearBO(k).x < x_min_line Then
                            x_min_line = anchshearBO(k).x
                        End If
                    End If
                    If anchshearBO(k).x = X_max_temp Then
                        NLine11 = NLine11 + 1
                        gfactor21 = gfactor21 + anchshearBO(k).V_y
                        If anchshearBO(k).y >= y_max_line Then
                            y_max_line = anchshearBO(k).y
                        End If
                        If anchshearBO(k).y < y_min_line Then
                            y_min_line = anchshearBO(k).y
                        End If
                    End If
                    If anchshearBO(k).x = X_min_temp Then
                        NLine12 = NLine12 + 1
                        gfactor22 = gfactor22 + anchshearBO(k).V_y
                        If anchshearBO(k).y >= V_avg_angley Then
                            V_avg_angley = anchshearBO(k).y
                        End If
                        If anchshearBO(k).y < V_avg_anglex Then
                            V_avg_anglex = anchshearBO(k).y
                        End If
                    End If
                End If
            End If
            If direction = "yneg" Then
                If anchshearBO(k).V_y < 0 Then
                    thetax = thetax + anchshearBO(k).V_y * (anchshearBO(k).x - x_pass)
                    If anchshearBO(k).y = Y_min_temp Then
                        NLine2 = NLine2 + 1
                        gfactor = gfactor + anchshearBO(k).V_y
                        If anchshearBO(k).x >= x_max_line Then
                            x_max_line = anchshearBO(k).x
                        End If
                        If anchshearBO(k).x < x_min_line Then
                            x_min_line = anchshearBO(k).x
                        End If
                    End If
                    If anchshearBO(k).x = X_max_temp Then
                        NLine11 = NLine11 + 1
                        gfactor21 = gfactor21 + anchshearBO(k).V_y
                        If anchshearBO(k).y >= y_max_line Then
                            y_max_line = anchshearBO(k).y
                        End If
                        If anchshearBO(k).y < y_min_line Then
                            y_min_line = anchshearBO(k).y
                        End If
                    End If
                    If anchshearBO(k).x = X_min_temp Then
                        NLine12 = NLine12 + 1
                        gfactor22 = gfactor22 + anchshearBO(k).V_y
                        If anchshearBO(k).y >= V_avg_angley Then
                            V_avg_angley = anchshearBO(k).y
                        End If
                        If anchshearBO(k).y < V_avg_anglex Then
                            V_avg_anglex = anchshearBO(k).y
                        End If
                    End If
                End If
            End If
        Next
        ' All four ratios divide by V_applied, so their signs cancel for xneg and yneg.
        eccn = thetax / V_applied
        gfactor = gfactor / V_applied
        gfactor21 = gfactor21 / V_applied
        gfactor22 = gfactor22 / V_applied
        S2 = 0.0
        S11 = 0.0
        S12 = 0.0
        ' Example: front anchors at y = -6, 0, 6 span 12 with NLine2 = 3, so S2 = 6. A single
        ' anchor spans 0 and keeps S2 at 0.
        If (x_max_line - x_min_line) <> 0.0 Then
            S2 = Math.Abs(x_max_line - x_min_line) / (NLine2 - 1)
        End If
        If (y_max_line - y_min_line) <> 0.0 Then
            S11 = Math.Abs(y_max_line - y_min_line) / (NLine11 - 1)
        End If
        If (V_avg_angley - V_avg_anglex) <> 0.0 Then
            S12 = Math.Abs(V_avg_angley - V_avg_anglex) / (NLine12 - 1)
        End If
        If direction = "xpos" Or direction = "xneg" Then
            If direction = "xpos" Then
                ' Example: PLX = 20, PLCRIGHT = 5 and X_max_temp = 6 give CA11 = 10 + 5 - 6 = 9.
                CA11 = PLX / 2 + PLCRIGHT - X_max_temp
            Else
                CA11 = PLX / 2 + PLCLEFT + X_min_temp
            End If
            CA21 = PLY / 2 + PLCTOP - x_max_line
            CA22 = PLY / 2 + PLCBOTTOM + x_min_line
            ' Side-line edge distances are kept only when both side spacings reach CA11. Otherwise
            ' the side lines are replaced by the front line's own values.
            If (Math.Min(S11, S12) >= CA11) Then
                P1CA11 = PLY / 2 + PLCTOP - Y_max_temp
                P1CA21 = PLX / 2 + PLCRIGHT - y_max_line
                P1CA22 = PLX / 2 + PLCLEFT + y_min_line
                P2CA11 = PLY / 2 + PLCBOTTOM + Y_min_temp
                P2CA21 = PLX / 2 + PLCRIGHT - V_avg_angley
                P2CA22 = PLX / 2 + PLCLEFT + V_avg_anglex
            Else
                ' In the fallback, P1CA22 is the full width minus CA11, which is the distance to
                ' the opposite edge. With the numbers above and PLCLEFT = 5: 20 + 5 + 5 - 9 = 21,
                ' the same as 10 + 5 + 6.
                gfactor = 1.0
                gfactor21 = 1.0
                gfactor22 = 1.0
                NLine11 = 1
                NLine12 = 1
                S11 = 0.0
                S12 = 0.0
                P1CA11 = CA21
                P1CA21 = CA11
                P1CA22 = PLX + PLCLEFT + PLCRIGHT - P1CA21
                P2CA11 = CA22
                P2CA21 = CA11
                P2CA22 = PLX + PLCLEFT + PLCRIGHT - P2CA21
            End If
        End If
        ' This mirrors the x branch, with PLY, PLCTOP and PLCBOTTOM giving the edges ahead of a
        ' row.
        If direction = "ypos" Or direction = "yneg" Then
            If direction = "ypos" Then
                CA11 = PLY / 2 + PLCTOP - Y_max_temp
            Else
                CA11 = PLY / 2 + PLCBOTTOM + Y_min_temp
            End If
            CA21 = PLX / 2 + PLCRIGHT - x_max_line
            CA22 = PLX / 2 + PLCLEFT + x_min_line
            If (Math.Min(S11, S12) >= CA11) Then
                P1CA11 = PLX / 2 + PLCRIGHT - X_max_temp
                P1CA21 = PLY / 2 + PLCTOP - y_max_line
                P1CA22 = PLY / 2 + PLCBOTTOM + y_min_line
                P2CA11 = PLX / 2 + PLCLEFT + X_min_temp
                P2CA21 = PLY / 2 + PLCTOP - V_avg_angley
                P2CA22 = PLY / 2 + PLCBOTTOM + V_avg_anglex
            Else
                gfactor = 1.0
                gfactor21 = 1.0
                gfactor22 = 1.0
                NLine11 = 1
                NLine12 = 1
                S11 = 0.0
                S12 = 0.0
                P1CA11 = CA21
                P1CA21 = CA11
                ' Full height minus CA11 gives the distance from the front row to the edge behind
                ' it.
                P1CA22 = PLY + PLCTOP + PLCBOTTOM - P1CA21
                P2CA11 = CA22
                P2CA21 = CA11
                P2CA22 = PLY + PLCTOP + PLCBOTTOM - P2CA21
            End If
        End If
    End Sub

End Module
