Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Fonts

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so any handler elsewhere in the class that names
    ''' one of these fields in a Handles clause is attached to it. If a field is assigned a new
    ''' control, the handlers move to that new control.
    ''' </summary>
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForSplittingFailureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' There are three separate ToolTip components. Each ToolTip instance keeps its own settings,
    ''' such as its delays, so controls registered with different instances can show tips with
    ''' different timing or style.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' The PrintDocument raises its PrintPage event once per page while printing. Because the field
    ''' is WithEvents, a Handles clause on it can draw each page onto the Graphics supplied in the
    ''' event arguments.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Combo91 As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Combo93 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Combo92 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tb96 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tb95 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tb93 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tb92 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tb91 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents TextBox142 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton146 As System.Windows.Forms.RadioButton
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents RadioButton145 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton144 As System.Windows.Forms.RadioButton
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents TextBox141 As System.Windows.Forms.TextBox
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox132 As System.Windows.Forms.CheckBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents CheckBox151 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox151 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' From here down, Label controls are typed as Windows.Forms.Label rather than plain Label.
    ''' Visual Basic names are case-insensitive, so inside Form1 a bare Label resolves to the
    ''' Integer field LABEL declared below, not to the control type.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Label13 As Windows.Forms.Label
    Friend WithEvents Label14 As Windows.Forms.Label
    Friend WithEvents Label18 As Windows.Forms.Label
    Friend WithEvents Label17 As Windows.Forms.Label
    Friend WithEvents Label20 As Windows.Forms.Label
    Friend WithEvents Label19 As Windows.Forms.Label
    Friend WithEvents Label37 As Windows.Forms.Label
    Friend WithEvents Label36 As Windows.Forms.Label
    Friend WithEvents Label35 As Windows.Forms.Label
    Friend WithEvents Label39 As Windows.Forms.Label
    Friend WithEvents Label38 As Windows.Forms.Label
    Friend WithEvents SaveAsDefaultToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label42 As Windows.Forms.Label
    Friend WithEvents Label41 As Windows.Forms.Label
    Friend WithEvents Label40 As Windows.Forms.Label
    Friend WithEvents Label43 As Windows.Forms.Label
    Friend WithEvents TextBox139 As Windows.Forms.TextBox
    Friend WithEvents UpgradeLicenseKeyToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutputToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailedOutputToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimpleOutputToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShearSupp As Windows.Forms.ComboBox
    Friend WithEvents Label44 As Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim declarations in a Visual Basic class are Private. These fields are therefore
    ''' visible only inside Form1 and its partial parts.
    ''' </summary>
    Dim checkPrint As Integer
    Dim bmp As Bitmap

    Dim sendervar As Object
    ''' <summary>
    ''' The PaintEventArgs type carries the Graphics surface for one Paint call. Keeping it in a
    ''' field gives the other methods of the class a reference to that object.
    ''' </summary>
    Dim graphvar As System.Windows.Forms.PaintEventArgs
    Dim appPath As String



    ''' <summary>
    ''' These are three Integer and six Single fields. Single-precision values hold about seven
    ''' significant digits, so a value such as 12.34567 inches is kept exactly to that precision and
    ''' no further.
    ''' </summary>
    Private NACH1 As Integer
    Private NROW1 As Integer
    Private NCOL1 As Integer
    Private SCOL1 As Single
    Private SROW1 As Single
    Private TPCA1 As Single
    Private BMCA1 As Single
    Private LTCA1 As Single
    Private RTCA1 As Single

    ''' <summary>
    ''' This field shares its name, case aside, with the Windows Forms Label type. That shadowing is
    ''' why every Label control in this class is declared with a qualified type name.
    ''' </summary>
    Private LABEL As Integer


    Private XL0 As Single      ' Label displacement (inch)
    Private YL0 As Single
    Private XLOC0 As Single    ' Anchor cods.
    Private YLOC0 As Single
    Private ADIAM As Single    ' Anchor diameter (inch)
    Private XLOC As Single     ' label origin
    Private YLOC As Single
    Private A1XLOC As Single     ' anchor graphics origin
    Private A1YLOC As Single
    Private AXLOC As Single     ' original anchor origin
    Private AYLOC As Single
    ''' <summary>
    ''' These coordinates are stored as X/Y pairs of Single. Single is the type taken by the
    ''' Graphics drawing overloads that use float coordinates, such as DrawLine(Pen, Single, Single,
    ''' Single, Single), so the values can be passed without conversion.
    ''' </summary>
    Private GXLOC1 As Single
    Private GYLOC1 As Single
    Private GXLOC2 As Single
    Private GYLOC2 As Single
    Private ARXLOC1 As Single
    Private ARYLOC1 As Single
    Private ARXLOC2 As Single
    Private ARYLOC2 As Single
    Private TXTXLOC As Single
    Private TXTYLOC As Single
    ''' <summary>
    ''' This is a single Single factor kept alongside the TXTXLOC/TXTYLOC pair.
    ''' </summary>
    Private TXTLOCFAC As Single
    Private P_LX As Single  ' label size (inch)
    Private P_LY As Single
    Private P_LX0 As Single  ' projected label size (inch)
    Private P_LY0 As Single
    Private P_XLOC As Single     ' Proj. label origin
    Private P_YLOC As Single
    Private PR_EX As Single      ' Max. distance between proj. anchors
    Private PR_EY As Single
    Private PR_EX0 As Single      ' Max. distance each anchor can be moved
    Private PR_EY0 As Single
    Private PR_XC As Single     '  Proj. geometric centroid
    Private PR_YC As Single
    Private ANC_XC As Single     '  Anchor geometric centroid
    Private ANC_YC As Single
    Private ANC_LABLE As Integer     ' # of anchors
    Private PCLT As Single      ' Leftmost point on proj. anchors
    Private PCRT As Single      ' Rightmost point on proj. anchors
    Private PCTP As Single      ' Toppoint on proj. anchors
    Private PCBM As Single      ' Bottom point on proj. anchors
    Private PCLT0 As Single      ' Leftmost point on proj. anchors after transformation
    Private PCRT0 As Single      ' right point on proj. anchors after transformation
    Private PCTP0 As Single      ' top point on proj. anchors after transformation
    Private PCBM0 As Single      ' bottom point on proj. anchors after transformation
    ''' <summary>
    ''' LX/LY are held in inches and NLX/NLY in millimetres. One inch is exactly 25.4 mm, so a value
    ''' moved between the two families needs that factor; for example, 4 inches is 101.6 mm.
    ''' </summary>
    Private LX As Single        ' label size (inch)
    Private LY As Single
    Private LXR As Single       ' reduced label size 
    Private LYR As Single
    Private SCALER As Single    ' rduced label size
    Private NLX As Single       ' label size (mm)
    Private NLY As Single
    Private NSCOL As Single     ' label size (mm)
    Private NSROW As Single
    Private NTPCA As Single     ' top, lt.and rt.distances (inch)
    Private NBMCA As Single
    Private NLTCA As Single
    Private NRTCA As Single

    ''' <summary>
    ''' Graphics, Bitmap, Font, Pen and CustomLineCap are GDI+ wrappers that implement IDisposable.
    ''' Holding them in form-level fields lets one method create them and another draw with them,
    ''' across calls.
    ''' </summary>
    Dim g As Graphics
    Dim pic As Bitmap
    ''' <summary>
    ''' Because System.Drawing is imported, the types Font and System.Drawing.Font are the same
    ''' type. The three font fields are therefore interchangeable in type.
    ''' </summary>
    Dim textfont As Font
    Dim textfont2 As System.Drawing.Font
    Dim textfont3 As System.Drawing.Font


    ''' <summary>
    ''' Single() is the element type that Pen.DashPattern accepts. In that array, entries alternate
    ''' dash and gap lengths measured in multiples of the pen width; for example, {4, 2} on a
    ''' 1-pixel pen draws 4 pixels on and 2 pixels off.
    ''' </summary>
    Dim dashs1() As Single
    Dim dashs2() As Single

    Dim gridPen As Pen
    Dim arrowPen As Pen
    Dim arrowPen2 As Pen
    Dim arrowPenVx As Pen
    Dim arrowPenVy As Pen
    Dim arrowPenV As Pen
    Dim blackPen As Pen
    Dim grayPen As Pen
    ''' <summary>
    ''' CustomLineCap comes from System.Drawing.Drawing2D and can be assigned to a Pen's
    ''' CustomStartCap or CustomEndCap. AdjustableArrowCap derives from it, so an arrowhead can be
    ''' stored in this field.
    ''' </summary>
    Dim arrowcap As CustomLineCap

End Class
