' Builds a scaled schematic on a bitmap and shows it in PictureBox1. The picture is a rectangular
' grid of dots with dimension arrows, either plain letter labels or typed numbers, an optional red
' rectangle and an x/y axis marker. initial_image reads the text boxes, fills blank ones with
' defaults derived from the row and column counts, and fits the whole outline into the picture
' box. It then draws onto a fresh bitmap through the shared field g and swaps that bitmap in for
' the old one. The pens, arrow cap and fonts are built once in the constructor and reused on every
' redraw, and the remaining handlers only copy control text into form fields.
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "  Private Variables for Graphics  "
    Public Sub New()
        ' The designer's property settings already fire handlers that call initial_image, so the
        ' pens, cap and fonts it draws with are made before InitializeComponent.
        dashs1 = New Single() {4, 2}
        gridPen = New Pen(Color.Gray, 1)
        arrowPen = New Pen(Color.Blue, 1)
        arrowPen2 = New Pen(Color.Navy, 2)
        arrowcap = New AdjustableArrowCap(3, 3)
        textfont = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
        textfont2 = New Font("Microsoft Sans Serif", 7, FontStyle.Bold)
        textfont3 = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
        ' appPath is the folder holding the running assembly, and PrVersion keeps three version
        ' parts, major.minor.build.
        appPath = IO.Path.GetDirectoryName(GetType(Form1).Assembly.Location)
        PrVersion = GetType(Form1).Assembly.GetName().Version.ToString(3)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Paints each tab caption centred in its tab rectangle with the control's font and the system
    ''' text colour.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        Dim tabRect As Rectangle = TabControl1.GetTabRect(e.Index)
        TextRenderer.DrawText(e.Graphics, TabControl1.TabPages(e.Index).Text, TabControl1.Font, tabRect, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
#End Region

    ''' <summary>
    ''' Redraws the whole picture from the current text-box values and is called again whenever an
    ''' input changes. Every derived position is stored in form fields, so later steps reuse values
    ''' set by earlier ones.
    ''' </summary>
    Public Sub initial_image()
        ' Each flag becomes True only when its text box holds a typed value. A True flag makes the
        ' matching arrow show that number; a False flag shows a letter symbol instead.
        Dim defaultLTCA, defaultRTCA, defaultSCOL As Boolean
        Dim defaultTPCA, defaultBMCA, defaultSROW As Boolean
        Dim defaultp_lx, defaultp_ly, defaultpclt, defaultpcbt As Boolean
        Dim defaultpcrt, defaultpctp As Boolean
        defaultLTCA = False
        defaultRTCA = False
        defaultBMCA = False
        defaultSCOL = False
        defaultSROW = False
        defaultTPCA = False
        defaultp_lx = False
        defaultp_ly = False
        defaultpclt = False
        defaultpcrt = False
        defaultpctp = False
        defaultpcbt = False
        ' The usable drawing area is the picture box less 20 pixels each way, starting at a
        ' 10-pixel margin; ADIAM is the dot diameter in pixels.
        XL0 = PictureBox1.Width - 20
        YL0 = PictureBox1.Height - 20
        XLOC0 = 10
        YLOC0 = 10
        ADIAM = 10
        '=========================================
        If Text8.Text = "" Then
            ' Val turns non-numeric text into 0, so only an empty box gets the default of 3 rows
            ' and 4 columns.
            NROW1 = 3
        Else
            NROW1 = Val(Text8.Text)
        End If
        '===========================================
        If Text9.Text = "" Then
            NCOL1 = 4
        Else
            NCOL1 = Val(Text9.Text)
        End If
        '===========================================
        If Text10.Text = "" Then
            If (NCOL1 = 1) Then
                SCOL1 = 0.0
            Else
                ' A blank spacing spreads the columns over 6 units in total. With 4 columns, SCOL1
                ' = 6/3 = 2. A single column gets spacing 0, which avoids dividing by zero.
                SCOL1 = 6 / (NCOL1 - 1)
            End If
        Else
            SCOL1 = Val(Text10.Text)
            defaultSCOL = True
        End If
        '==============================================
        If Text12.Text = "" Then

            ' The end margin is 2.5 times the grid span measured in 6-unit steps, but never less
            ' than 2.5. With the defaults the span is 3 × 2 = 6, so LTCA1 = 2.5 × max(1, 1) = 2.5.
            LTCA1 = 2.5 * Math.Max(((NCOL1 - 1) * SCOL1) / 6, 1)
        Else
            LTCA1 = Val(Text12.Text)
            defaultLTCA = True
        End If
        '==============================================
        If Text13.Text = "" Then

            RTCA1 = 2.5 * Math.Max(((NCOL1 - 1) * SCOL1) / 6, 1)
        Else
            RTCA1 = Val(Text13.Text)
            defaultRTCA = True
        End If
        '==============================================
        If Text11.Text = "" Then
            If (NROW1 = 1) Then
                SROW1 = 0.0
            Else
                ' Rows are spread over 4 units. With 3 rows, SROW1 = 4/2 = 2; a single row gets 0.
                SROW1 = 4 / (NROW1 - 1)
            End If
        Else
            SROW1 = Val(Text11.Text)
            defaultSROW = True
        End If
        '==============================================
        If Text14.Text = "" And Text15.Text = "" Then
            ' The top and bottom margins default independently to 1.5 times the vertical span in
            ' 4-unit steps, with 1.5 as the minimum. With the defaults the span is 2 × 2 = 4, so
            ' each margin is 1.5.
            TPCA1 = 1.5 * Math.Max(((NROW1 - 1) * SROW1) / 4, 1)
            BMCA1 = 1.5 * Math.Max(((NROW1 - 1) * SROW1) / 4, 1)
        ElseIf Text14.Text <> "" And Text15.Text = "" Then
            TPCA1 = Val(Text14.Text)
            defaultTPCA = True
            BMCA1 = 1.5 * Math.Max(((NROW1 - 1) * SROW1) / 4, 1)
        ElseIf Text14.Text = "" And Text15.Text <> "" Then

            BMCA1 = Val(Text15.Text)
            defaultBMCA = True
            TPCA1 = 1.5 * Math.Max(((NROW1 - 1) * SROW1) / 4, 1)
        ElseIf Text14.Text <> "" And Text15.Text <> "" Then
            TPCA1 = Val(Text14.Text)
            BMCA1 = Val(Text15.Text)
            defaultTPCA = True
            defaultBMCA = True
        End If
        '==============================================
        If TextBox151.Text = "" Then
            ' The default red-rectangle width is the grid span plus 0.4 of the same step factor.
            ' With the defaults that is 6 + 0.4 = 6.4.
            P_LX0 = (NCOL1 - 1) * SCOL1 + 0.4 * Math.Max(((NCOL1 - 1) * SCOL1) / 6, 1)
        Else
            P_LX0 = Val(TextBox151.Text)
            defaultp_lx = True
        End If
        '==============================================
        If TextBox153.Text = "" Then
            If TextBox154.Text = "" Then
                PCLT0 = LTCA1 - 0.2
            Else
                ' When only the right gap is typed, the left gap becomes whatever remains of the
                ' full width LTCA1 + span + RTCA1. With the defaults and a right gap of 1, PCLT0 =
                ' 11 − 6.4 − 1 = 3.6. With both blank, each gap sits 0.2 inside its margin.
                PCLT0 = ((NCOL1 - 1) * SCOL1 + LTCA1 + RTCA1) - P_LX0 - Val(TextBox154.Text)
            End If
        Else
            PCLT0 = Val(TextBox153.Text)
            defaultpclt = True
        End If
        '==============================================
        If TextBox154.Text = "" Then
            If TextBox153.Text = "" Then
                PCRT0 = RTCA1 - 0.2
            Else
                PCRT0 = ((NCOL1 - 1) * SCOL1 + LTCA1 + RTCA1) - P_LX0 - Val(TextBox153.Text)
            End If
        Else
            PCRT0 = Val(TextBox154.Text)
            defaultpcrt = True
        End If
        '==============================================
        If TextBox152.Text = "" Then
            P_LY0 = (NROW1 - 1) * SROW1 + 0.4 * Math.Max(((NROW1 - 1) * SROW1) / 4, 1)
        Else
            P_LY0 = Val(TextBox152.Text)
            defaultp_ly = True
        End If
        '==============================================
        If TextBox155.Text = "" Then
            If TextBox156.Text = "" Then
                PCTP0 = TPCA1 - 0.2
            Else
                PCTP0 = ((NROW1 - 1) * SROW1 + TPCA1 + BMCA1) - P_LY0 - Val(TextBox156.Text)
            End If
        Else
            PCTP0 = Val(TextBox155.Text)
            defaultpctp = True
        End If
        '==============================================

        If TextBox156.Text = "" Then
            If TextBox155.Text = "" Then
                PCBM0 = BMCA1 - 0.2
            Else
                PCBM0 = ((NROW1 - 1) * SROW1 + TPCA1 + BMCA1) - P_LY0 - Val(TextBox155.Text)
            End If
        Else
            PCBM0 = Val(TextBox156.Text)
            defaultpcbt = True
        End If
        '==============================================
        If defaultSCOL = True And defaultSROW = True Then

            ' Typed offsets are used as they stand only when both spacings were typed. Otherwise
            ' only the sign of each box matters: a positive x entry with SCOL1 = 2 gives 0.5, a
            ' negative one gives −0.5, and zero stays 0.
            PR_EX0 = Val(TextBox161.Text)
            PR_EY0 = Val(TextBox162.Text)
        Else
            If Val(TextBox161.Text) = 0 Then
                PR_EX0 = Val(TextBox161.Text)
            ElseIf Val(TextBox161.Text) > 0 Then
                PR_EX0 = SCOL1 / 4
            Else
                PR_EX0 = -(SCOL1 / 4)
            End If

            If Val(TextBox162.Text) = 0 Then
                PR_EY0 = Val(TextBox162.Text)
            ElseIf Val(TextBox162.Text) > 0 Then
                PR_EY0 = SROW1 / 4
            Else
                PR_EY0 = -(SROW1 / 4)
            End If

        End If
        '==============================================
        LX = LTCA1 + (NCOL1 - 1) * SCOL1 + RTCA1

        ' LX and LY are the outline's full width and height in model units; with the defaults they
        ' are 11 and 7.
        LY = TPCA1 + (NROW1 - 1) * SROW1 + BMCA1

        LXR = XL0 / LX

        LYR = YL0 / LY

        ' The smaller of the two ratios is used so the outline fits both ways, and the spare space
        ' on the other axis is split evenly. For a 400×300 box, LXR = 380/11 ≈ 34.5 and LYR =
        ' 280/7 = 40. The scale is about 34.5, and YLOC = 10 + (280 − 241.8)/2 ≈ 29.1.
        If LXR < LYR Then
            SCALER = LXR
            XLOC = XLOC0
            YLOC = YLOC0 + ((YL0 - SCALER * LY) / 2)
        ElseIf LXR > LYR Then
            SCALER = LYR
            XLOC = XLOC0 + ((XL0 - SCALER * LX) / 2)
            YLOC = YLOC0
        Else
            SCALER = LXR
            XLOC = XLOC0
            YLOC = YLOC0
        End If

        ' All model lengths are multiplied by the same factor, so the pixel picture keeps the
        ' model's proportions.
        NLX = LX * SCALER

        NSCOL = SCOL1 * SCALER

        NRTCA = RTCA1 * SCALER

        NLTCA = LTCA1 * SCALER

        NLY = LY * SCALER

        NSROW = SROW1 * SCALER

        NTPCA = TPCA1 * SCALER

        NBMCA = BMCA1 * SCALER

        ' A1XLOC/A1YLOC start at the top-left grid crossing. The centre-symbol position and the
        ' x/y arrows below depend on this value, which is changed later before the dots are drawn.
        A1XLOC = XLOC + NLTCA

        A1YLOC = YLOC + NTPCA

        '=================================================================

        PR_EX = PR_EX0 * SCALER
        PR_EY = PR_EY0 * SCALER
        P_LX = P_LX0 * SCALER
        P_LY = P_LY0 * SCALER
        PCLT = PCLT0 * SCALER
        PCRT = PCRT0 * SCALER
        PCTP = PCTP0 * SCALER
        PCBM = PCBM0 * SCALER

        ' The red rectangle is placed from the outline's top-left corner by its left and top gaps.
        P_XLOC = XLOC + PCLT
        P_YLOC = YLOC + PCTP

        ' The symbol centre is the grid's middle moved by the scaled offset. PR_EY is subtracted
        ' because screen y grows downward, so a positive offset moves the symbol up.
        PR_XC = A1XLOC + ((NCOL1 - 1) * NSCOL) / 2 + PR_EX
        PR_YC = A1YLOC + ((NROW1 - 1) * NSROW) / 2 - PR_EY
        '***************************************************
        Me.Refresh()


        ' A new bitmap is made on every call, so the image can follow a resized picture box.
        pic = New Bitmap(PictureBox1.Width, PictureBox1.Height)

        '==============================================
        ' Create a new Graphic to draw with 
        'and set it to draw on the bitmap
        g = Graphics.FromImage(pic)

        ' Now make the bitmap and draw on it

        '============================================
        'Adjust draw settings

        'antialias the lines

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' The pens are reconfigured on every call. These assignments only repeat the same
        ' settings, so redrawing does not change them.
        Me.gridPen.DashPattern = dashs1

        arrowPen.EndCap = LineCap.ArrowAnchor
        arrowPen.StartCap = LineCap.ArrowAnchor
        ' The custom cap replaces the plain arrow anchor, so the 3×3 adjustable cap sets the
        ' arrowhead size on both ends.
        arrowPen.CustomEndCap = arrowcap
        arrowPen.CustomStartCap = arrowcap

        arrowPen2.EndCap = LineCap.ArrowAnchor
        ' Set the pen to use the custom line cap
        arrowPen2.CustomEndCap = arrowcap

        '============================================
        ' Now fill a Rectangle on the Graphic

        Me.g.FillRectangle(Brushes.DarkGray, Me.XLOC, Me.YLOC, Me.NLX, Me.NLY)
        'additional figure to drawing the plot

        If CheckBox151.Checked = True Then
            Me.g.FillRectangle(Brushes.IndianRed, Me.P_XLOC, Me.P_YLOC, Me.P_LX, Me.P_LY)
        End If

        ' Two 30×6 bars and a 6×18 stem form an I-shaped symbol centred on PR_XC, PR_YC.
        Me.g.FillRectangle(Brushes.DimGray, Me.PR_XC - 15, Me.PR_YC - 15, 30, 6)
        Me.g.FillRectangle(Brushes.DimGray, Me.PR_XC - 15, Me.PR_YC + 15 - 6, 30, 6)
        Me.g.FillRectangle(Brushes.DimGray, Me.PR_XC - 3, Me.PR_YC - 9, 6, 18)

        ' Plot Grid Pattern
        Dim NC1, NR1 As Integer

        ' Each column line runs 10 pixels past the outline's top and bottom edges. The row lines
        ' that follow run 10 pixels past its left and right edges.
        For NC1 = 1 To NCOL1
            Me.GXLOC1 = Me.XLOC + Me.NLTCA + (NC1 - 1) * Me.NSCOL
            Me.GYLOC1 = Me.YLOC - 10
            Me.GXLOC2 = Me.GXLOC1
            Me.GYLOC2 = Me.YLOC + Me.NLY + 10
            Me.g.DrawLine(gridPen, Me.GXLOC1, Me.GYLOC1, Me.GXLOC2, Me.GYLOC2)

        Next NC1

        For NR1 = 1 To NROW1
            Me.GXLOC1 = Me.XLOC - 10
            Me.GYLOC1 = Me.YLOC + Me.NTPCA + (NR1 - 1) * Me.NSROW
            Me.GXLOC2 = Me.XLOC + Me.NLX + 10
            Me.GYLOC2 = Me.GYLOC1
            Me.g.DrawLine(gridPen, Me.GXLOC1, Me.GYLOC1, Me.GXLOC2, Me.GYLOC2)
        Next NR1


        ' The left-margin arrow spans from the outline edge to the first column line, at half the
        ' top margin's height. Its label is moved 10 pixels left of the midpoint to roughly centre
        ' the text.
        Me.ARXLOC1 = Me.XLOC
        Me.ARYLOC1 = Me.YLOC + Me.NTPCA / 2
        Me.ARXLOC2 = Me.XLOC + Me.NLTCA
        Me.ARYLOC2 = Me.ARYLOC1

        Me.TXTXLOC = (ARXLOC1 + ARXLOC2 - 20) / 2

        Me.TXTYLOC = Me.ARYLOC1 - 15
        'Arrow marking for Left bordering column

        Me.g.DrawLine(arrowPen, Me.ARXLOC1, Me.ARYLOC1, Me.ARXLOC2, Me.ARYLOC2)
        ' A blank input shows "c" with a smaller subscript letter. A typed input shows its model
        ' value, not the scaled pixel value.
        If defaultLTCA = False Then
            Me.g.DrawString("c", textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC - 5)
            Me.g.DrawString("L", textfont2, Brushes.Blue, Me.TXTXLOC + 8, Me.TXTYLOC + 2)
        Else
            Me.g.DrawString(Str(Format(LTCA1, "############0.00")), textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)

        End If
        '=========
        Me.ARXLOC1 = Me.XLOC + Me.NLTCA + (NCOL1 - 1) * Me.NSCOL
        ' The right-margin arrow is drawn a quarter of the bottom margin above the bottom edge,
        ' which keeps it clear of the left arrow's row.
        Me.ARYLOC1 = Me.YLOC + Me.NLY - Me.NBMCA / 4
        Me.ARXLOC2 = Me.XLOC + Me.NLX
        Me.ARYLOC2 = Me.ARYLOC1

        Me.TXTXLOC = (Me.ARXLOC1 + Me.ARXLOC2 - 20) / 2
        Me.TXTYLOC = Me.ARYLOC1 - 15
        'arrow marking for right bordering column
        Me.g.DrawLine(arrowPen, Me.ARXLOC1, Me.ARYLOC1, Me.ARXLOC2, Me.ARYLOC2)

        If defaultRTCA = False Then
            Me.g.DrawString("c", textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC - 5)
            Me.g.DrawString("R", textfont2, Brushes.Blue, Me.TXTXLOC + 8, Me.TXTYLOC + 2)
        Else
            Me.g.DrawString(Str(Format(RTCA1, "############0.00")), textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)

        End If
        '=========
        Me.ARXLOC1 = Me.XLOC + Me.NLX - Me.NRTCA / 4
        ' The top-margin arrow is vertical, a quarter of the right margin in from the right edge,
        ' and spans from the top edge to the first row line.
        Me.ARYLOC1 = Me.YLOC
        Me.ARXLOC2 = Me.ARXLOC1
        Me.ARYLOC2 = Me.YLOC + Me.NTPCA

        Me.TXTXLOC = Me.ARXLOC1
        Me.TXTYLOC = (Me.ARYLOC1 + Me.ARYLOC2 - 20) / 2

        'arrow marking for top bordering row
        Me.g.DrawLine(arrowPen, Me.ARXLOC1, Me.ARYLOC1, Me.ARXLOC2, Me.ARYLOC2)
        If defaultTPCA = False Then
            Me.g.DrawString("c", textfont, Brushes.Blue, Me.TXTXLOC, TXTYLOC)
            Me.g.DrawString("T", textfont2, Brushes.Blue, Me.TXTXLOC + 8, TXTYLOC + 7)
        Else
            Me.g.DrawString(Str(Format(TPCA1, "############0.00")), textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)

        End If
        '=========
        Me.ARXLOC1 = Me.XLOC + Me.NLTCA / 2
        ' The bottom-margin arrow runs from the last row line down to the bottom edge, half the
        ' left margin in from the left edge.
        Me.ARYLOC1 = Me.YLOC + Me.NTPCA + (NROW1 - 1) * Me.NSROW
        Me.ARXLOC2 = Me.ARXLOC1
        Me.ARYLOC2 = Me.YLOC + Me.NLY
        Me.TXTXLOC = Me.ARXLOC1
        Me.TXTYLOC = (Me.ARYLOC1 + Me.ARYLOC2 - 20) / 2

        'arrow marking for bottom bordering row
        Me.g.DrawLine(arrowPen, Me.ARXLOC1, Me.ARYLOC1, Me.ARXLOC2, Me.ARYLOC2)
        If defaultBMCA = False Then
            Me.g.DrawString("c", textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)
            Me.g.DrawString("B", textfont2, Brushes.Blue, Me.TXTXLOC + 8, Me.TXTYLOC + 7)
        Else
            Me.g.DrawString(Str(Format(BMCA1, "############0.00")), textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)

        End If
        '===========================================
        If CheckBox151.Checked = True Then
            ' Width and height arrows for the red rectangle sit 10 pixels below it and 10 pixels
            ' to its right. A typed size is shown in model units.
            Me.ARXLOC1 = Me.P_XLOC
            Me.ARYLOC1 = Me.P_YLOC + Me.P_LY + 10
            Me.ARXLOC2 = Me.P_XLOC + Me.P_LX
            Me.ARYLOC2 = Me.ARYLOC1

            Me.TXTXLOC = 0.5 * (ARXLOC1 + ARXLOC2 - 20)
            Me.TXTYLOC = Me.ARYLOC1
            'arrow marking for length of re sulting control plot in x direction  
            Me.g.DrawLine(arrowPen, Me.ARXLOC1, Me.ARYLOC1, Me.ARXLOC2, Me.ARYLOC2)

            If defaultp_lx = False Then

                Me.g.DrawString("L", textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)
                Me.g.DrawString("p  x", textfont2, Brushes.Blue, Me.TXTXLOC + 8, Me.TXTYLOC + 5)
                Me.g.DrawString(",", textfont3, Brushes.Blue, Me.TXTXLOC + 14, Me.TXTYLOC + 2)
            Else
                Me.g.DrawString(Str(Format(P_LX0, "############0.00")), textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)
            End If
            Me.ARXLOC1 = Me.P_XLOC + Me.P_LX + 10
            Me.ARYLOC1 = Me.P_YLOC
            Me.ARXLOC2 = Me.ARXLOC1
            Me.ARYLOC2 = Me.P_YLOC + Me.P_LY

            Me.TXTXLOC = Me.ARXLOC1
            Me.TXTYLOC = 0.5 * (Me.ARYLOC1 + Me.ARYLOC2 - 20)

            'arrow marking for length of re sulting control plot in y direction  
            Me.g.DrawLine(arrowPen, Me.ARXLOC1, Me.ARYLOC1, Me.ARXLOC2, Me.ARYLOC2)
            If defaultp_ly = False Then

                Me.g.DrawString("L", textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)
                Me.g.DrawString("p  y", textfont2, Brushes.Blue, Me.TXTXLOC + 8, Me.TXTYLOC + 5)
                Me.g.DrawString(",", textfont3, Brushes.Blue, Me.TXTXLOC + 14, Me.TXTYLOC + 2)
            Else
                Me.g.DrawString(Str(Format(P_LY0, "############0.00")), textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)
            End If

        End If
        ' Arrow marking for x and y coordinate directions
        Me.ARXLOC1 = Me.A1XLOC + ((NCOL1 - 1) * Me.NSCOL) / 2 - 15
        ' The axis arrows are 30 pixels long, centred on the grid's middle crossing without the PR
        ' offset. The y arrow points upward because its end point has the smaller screen y.
        Me.ARYLOC1 = Me.A1YLOC + ((NROW1 - 1) * Me.NSROW) / 2
        Me.ARXLOC2 = Me.A1XLOC + ((NCOL1 - 1) * Me.NSCOL) / 2 + 15
        Me.ARYLOC2 = Me.A1YLOC + ((NROW1 - 1) * Me.NSROW) / 2


        Me.TXTXLOC = Me.ARXLOC2
        Me.TXTYLOC = Me.ARYLOC2
        Me.g.DrawLine(arrowPen2, Me.ARXLOC1, Me.ARYLOC1, Me.ARXLOC2, Me.ARYLOC2)
        Me.g.DrawString("x", textfont, Brushes.Navy, Me.TXTXLOC, Me.TXTYLOC)

        '================
        Me.ARXLOC1 = Me.A1XLOC + ((NCOL1 - 1) * Me.NSCOL) / 2
        Me.ARYLOC1 = Me.A1YLOC + ((NROW1 - 1) * Me.NSROW) / 2 + 30
        Me.ARXLOC2 = Me.A1XLOC + ((NCOL1 - 1) * Me.NSCOL) / 2
        Me.ARYLOC2 = Me.A1YLOC + ((NROW1 - 1) * Me.NSROW) / 2 - 30

        Me.TXTXLOC = Me.ARXLOC2 + 5
        Me.TXTYLOC = Me.ARYLOC2 - 10

        Me.g.DrawLine(arrowPen2, Me.ARXLOC1, Me.ARYLOC1, Me.ARXLOC2, Me.ARYLOC2)
        Me.g.DrawString("y", textfont, Brushes.Navy, Me.TXTXLOC, Me.TXTYLOC)


        ' Arrow marking for defining row and column spaces between neighboring columns and rows

        If NCOL1 = 1 Then
        Else
            ' The column-spacing arrow covers only the first gap and is skipped for a single
            ' column, where the spacing is 0. The row-spacing arrow that follows works the same
            ' way for a single row.
            Me.ARXLOC1 = Me.XLOC + Me.NLTCA
            Me.ARYLOC1 = Me.YLOC + Me.NTPCA / 2
            Me.ARXLOC2 = Me.ARXLOC1 + Me.NSCOL
            Me.ARYLOC2 = Me.ARYLOC1

            Me.TXTXLOC = Me.ARXLOC1 + 0.4 * Me.NSCOL
            Me.TXTYLOC = Me.ARYLOC1 - 15
            Me.g.DrawLine(arrowPen, Me.ARXLOC1, Me.ARYLOC1, Me.ARXLOC2, Me.ARYLOC2)
            If defaultSCOL = False Then
                Me.g.DrawString("s", textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC - 5)
                Me.g.DrawString("x", textfont2, Brushes.Blue, Me.TXTXLOC + 8, Me.TXTYLOC)
            Else
                Me.g.DrawString(Str(Format(SCOL1, "############0.00")), textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)
            End If
        End If

        If NROW1 = 1 Then
        Else
            Me.ARXLOC1 = Me.XLOC + Me.NLTCA / 2
            Me.ARYLOC1 = Me.YLOC + Me.NTPCA
            Me.ARXLOC2 = Me.ARXLOC1
            Me.ARYLOC2 = Me.ARYLOC1 + Me.NSROW

            Me.TXTXLOC = Me.ARXLOC1
            Me.TXTYLOC = Me.ARYLOC1 + 0.4 * Me.NSROW

            Me.g.DrawLine(arrowPen, Me.ARXLOC1, Me.ARYLOC1, Me.ARXLOC2, Me.ARYLOC2)
            If defaultSROW = False Then
                Me.g.DrawString("s", textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)
                Me.g.DrawString("y", textfont2, Brushes.Blue, Me.TXTXLOC + 8, Me.TXTYLOC + 5)
            Else
                Me.g.DrawString(Str(Format(SROW1, "############0.00")), textfont, Brushes.Blue, Me.TXTXLOC, Me.TXTYLOC)
            End If
        End If

        Dim num As Integer

        num = 1

        ' The dot origin is moved to the bottom-left crossing, so numbering starts at the bottom
        ' row and moves up.
        Me.A1XLOC = Me.XLOC + Me.NLTCA
        Me.A1YLOC = Me.YLOC + Me.NLY - Me.NBMCA

        '-------------------------
        If Me.ComboBox51.Text = "Grid" Then

            ' Grid mode numbers every crossing left to right, one row at a time from the bottom.
            ' With 3×4, dot 1 is bottom-left, 4 is bottom-right, 5 starts the next row, and 12 is
            ' top-right.
            For NR1 = 1 To NROW1
                For NC1 = 1 To NCOL1
                    Me.AXLOC = Me.A1XLOC + (NC1 - 1) * Me.NSCOL - ADIAM / 2
                    Me.AYLOC = Me.A1YLOC - (NR1 - 1) * Me.NSROW - ADIAM / 2
                    Me.g.FillEllipse(Brushes.Black, Me.AXLOC, Me.AYLOC, Me.ADIAM, Me.ADIAM)
                    Me.g.DrawString(CStr(num), textfont2, Brushes.Black, Me.AXLOC + 7, Me.AYLOC + 7)
                    num = num + 1
                Next NC1
            Next NR1
        ElseIf Me.ComboBox51.Text = "Perimeter" Then
            ' Perimeter mode keeps every dot in the first and last rows but only the end dots of
            ' the rows between. For 3×4 that gives 4 + 2 + 4 = 10 numbered dots. Any other combo
            ' text draws no dots.
            For NR1 = 1 To NROW1
                For NC1 = 1 To NCOL1
                    If NR1 = 1 Or NR1 = NROW1 Then
                        Me.AXLOC = Me.A1XLOC + (NC1 - 1) * Me.NSCOL - ADIAM / 2
                        Me.AYLOC = Me.A1YLOC - (NR1 - 1) * Me.NSROW - ADIAM / 2
                        Me.g.FillEllipse(Brushes.Black, Me.AXLOC, Me.AYLOC, Me.ADIAM, Me.ADIAM)
                        Me.g.DrawString(CStr(num), textfont2, Brushes.Black, Me.AXLOC + 7, Me.AYLOC + 7)
                        num = num + 1
                    Else
                        If NC1 = 1 Or NC1 = NCOL1 Then
                            Me.AXLOC = Me.A1XLOC + (NC1 - 1) * Me.NSCOL - ADIAM / 2
                            Me.AYLOC = Me.A1YLOC - (NR1 - 1) * Me.NSROW - ADIAM / 2
                            Me.g.FillEllipse(Brushes.Black, Me.AXLOC, Me.AYLOC, Me.ADIAM, Me.ADIAM)
                            Me.g.DrawString(CStr(num), textfont2, Brushes.Black, Me.AXLOC + 7, Me.AYLOC + 7)
                            num = num + 1
                        End If
                    End If


                Next NC1
            Next NR1
        End If
        ' The finished bitmap replaces the shown one; its Graphics and the old bitmap are released.
        g.Dispose()
        Dim shown As Image = PictureBox1.Image
        PictureBox1.Image = pic
        If shown IsNot Nothing Then shown.Dispose()
    End Sub

    ''' <summary>
    ''' These handlers copy each control's current text into a form field on every change, so the
    ''' fields always hold the latest entry.
    ''' </summary>
    Private Sub tb91_TextChanged(sender As System.Object, e As System.EventArgs) Handles tb91.TextChanged
        prep9 = tb91.Text
    End Sub
    Private Sub tb95_TextChanged(sender As System.Object, e As System.EventArgs) Handles tb95.TextChanged
        pro9 = tb95.Text
    End Sub

    Private Sub tb92_TextChanged(sender As System.Object, e As System.EventArgs) Handles tb92.TextChanged
        phn9 = tb92.Text
    End Sub

    Private Sub tb96_TextChanged(sender As System.Object, e As System.EventArgs) Handles tb96.TextChanged
        comp9 = tb96.Text
    End Sub

    Private Sub tb93_TextChanged(sender As System.Object, e As System.EventArgs) Handles tb93.TextChanged
        email9 = tb93.Text
    End Sub

    Private Sub Combo91_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Combo91.SelectedIndexChanged
        SDCat = Combo91.Text
    End Sub

End Class
