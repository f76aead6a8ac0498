' Draws three distribution formulas in blue onto a GDI+ Graphics and sizes them to fit the width
' of a given Size. The first is exp[-exp(-α(x-ε))]. The second is exp[-Λ1·exp(-x/ϑ1) -
' Λ2·exp(-x/ϑ2)]. The third is exp[-L1·(L2)^(-x') T1·(T2)^(-x')], with coefficients derived from
' the Tcev. Each public Draw method first calls its private Calcolo counterpart. That pass replays
' the same horizontal advances without drawing and shrinks the shared fonts until the estimate
' fits. The Draw method then reads the chosen sizes back from fn and fp and lays glyphs out left
' to right with a running x. Unknown parameters appear as Symbol-font letters and known ones as
' formatted numbers.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
<ComVisible(False)> Public Class Formula
    ''' <summary>
    ''' The six fonts are sans-serif regular and italic at the main size (fn, fni) and at the
    ''' subscript size (fp, fpi), plus Symbol-font versions of both sizes (fs, fsp). All six are
    ''' replaced together on every pass of any Calcolo loop and are shared by all three formulas.
    ''' </summary>
    Private Shared fn As Font
    Private Shared fni As Font
    Private Shared fp As Font
    Private Shared fpi As Font
    Private Shared fs As Font
    Private Shared fsp As Font
    ''' <summary>
    ''' One solid brush and one 1 px pen colour every glyph, bracket and arc.
    ''' </summary>
    Private Shared blueBrush As SolidBrush = New SolidBrush(Color.Blue)
    Private Shared bluePen As Pen = New Pen(Color.Blue, 1.0F)

    ''' <summary>
    ''' Disposes the current fonts just before a Calcolo pass builds new ones. The Nothing check
    ''' covers the first call, when no font exists yet. The fields keep pointing at the disposed
    ''' fonts until they are reassigned, so every call is followed at once by six New Font
    ''' assignments.
    ''' </summary>
    Private Shared Sub RilasciaFont()
        For Each f As Font In New Font() {fn, fni, fp, fpi, fs, fsp}
            If f IsNot Nothing Then f.Dispose()
        Next
    End Sub


    ''' <summary>
    ''' The x advances here must stay in step with those in CalcoloGumbel, or the width it fitted
    ''' will not match what is drawn.
    ''' </summary>
    Public Shared Sub DrawGumbel(g As Graphics, s As Size, newTcev As Tcev)
        CalcoloGumbel(g, s, newTcev)
        Dim sz As SizeF
        ' fn.Size and fp.Size hold the sizes left by CalcoloGumbel's last pass, which is why that
        ' call comes first.
        Dim sy As Single = fn.Size
        Dim ssub As Single = fp.Size
        Dim x As Integer = 2
        ' y is the bottom edge of normal text, because each string is drawn at y minus its
        ' measured height. With s.Height 100 and size 12, y = 50 + 6 = 56. ysub sits 0.2 subscript
        ' sizes lower: 56 + 1.8 = 57.8 converts to 58, so the subscript dips below the line.
        Dim y As Integer = s.Height / 2 + sy / 2
        Dim ysub As Integer = y + 0.2 * ssub
        ' F
        sz = g.MeasureString("F", fni)
        g.DrawString("F", fni, blueBrush, x, y - sz.Height)
        ' The -8 pulls the subscript back into the trailing space of F's measured box. The -2 and
        ' -4 that follow do the same for the subscript and for "(x)=", and CalcoloGumbel repeats
        ' all three offsets.
        x += CInt(sz.Width) - 8
        ' x
        sz = g.MeasureString("x", fpi)
        g.DrawString("x", fpi, blueBrush, x, ysub - sz.Height)
        x += CInt(sz.Width) - 2
        ' =
        sz = g.MeasureString("(x)=", fni)
        g.DrawString("(x)=", fni, blueBrush, x, y - sz.Height)
        x += CInt(sz.Width) - 4
        ' exp
        sz = g.MeasureString("exp", fni)
        g.DrawString("exp", fni, blueBrush, x, y - sz.Height)
        x += CInt(sz.Width)
        ' calcolo parentesi     
        ' poiché exp richiede due parentesi tonde e 2 parentesi che esprimono parte intera
        Dim c1 = New point(x, y - 2.5 * sy)
        ' The tall opening square bracket runs from 2.5 sizes above y to 1 size below it, for
        ' example 26 to 68 with y 56 and size 12. It is one vertical stroke plus two 6 px ticks
        ' pointing right.
        Dim c2 = New point(x, y + 1.0 * sy)
        'stampo la prima parentesi
        g.DrawLine(bluePen, x, c1.y, x, c2.y)
        g.DrawLine(bluePen, x, c1.y, x + 6, c1.y)
        g.DrawLine(bluePen, x, c2.y, x + 6, c2.y)
        x += 4
        ' -exp
        sz = g.MeasureString("-exp", fni)
        g.DrawString("-exp", fni, blueBrush, x, y - sz.Height)
        x += CInt(sz.Width)
        ' calcolo parentesi     
        ' poiché exp richiede due parentesi tonde e 2 parentesi che esprimono parte intera
        c1 = New Point(x, y - 2.5 * sy)
        ' The outer parenthesis has the same height as the bracket. DrawArc measures angles
        ' clockwise from the positive x axis, so starting at 100° and sweeping 160° traces the
        ' left side of a 12 px wide ellipse, an opening parenthesis. Starting at 280° and sweeping
        ' 160° gives the right side, a closing one.
        c2 = New Point(x, y + 1.0 * sy)
        'stampo la prima parentesi
        g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 100, 160)
        x += 2
        'stampo alfa se c'è
        If Double.IsNaN(newTcev.Alfa) Then
            sz = g.MeasureString("-a", fs)
            g.DrawString("-a", fs, blueBrush, x, y - sz.Height + 2)
            x += CInt(sz.Width)
        Else
            sz = g.MeasureString("-" + newTcev.Alfa.ToString("0.000"), fn)
            g.DrawString("-" + newTcev.Alfa.ToString("0.000"), fn, blueBrush, x, y - sz.Height)
            x += CInt(sz.Width)
        End If
        ' calcolo parentesi
        c1 = New Point(x, y - 2 * sy)
        ' The inner parentheses around x - ε span 2 sizes above y to 0.5 below it, shorter than
        ' the outer pair, so they nest visibly inside.
        c2 = New Point(x, y + 0.5 * sy)
        g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 100, 160)
        x += 2
        ' x
        sz = g.MeasureString("x", fni)
        g.DrawString("x", fni, blueBrush, x, y - sz.Height)
        x += CInt(sz.Width) + 2
        'stampo - epsilon se c'è
        If Double.IsNaN(newTcev.Epsilon) Then
            sz = g.MeasureString("- e", fs)
            g.DrawString("- e", fs, blueBrush, x, y - sz.Height + 2)
            ' Only 75% of the symbol width, or 85% of the numeric width in the other branch, is
            ' advanced. This draws the closing parenthesis into the string's trailing space, and
            ' CalcoloGumbel uses the same factors.
            x += CInt(sz.Width * 0.75)
        Else
            sz = g.MeasureString("- " + newTcev.Epsilon.ToString("0.000"), fn)
            g.DrawString("- " + newTcev.Epsilon.ToString("0.000"), fn, blueBrush, x, y - sz.Height)
            x += CInt(sz.Width * 0.85)
        End If
        ' calcolo parentesi
        c1 = New Point(x, y - 2 * sy)
        c2 = New Point(x, y + 0.5 * sy)
        g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 280, 160)
        ' The outer closing arc comes 10 px after the inner one, and the closing square bracket
        ' comes 20 px after that, with its ticks pointing left. CalcoloGumbel adds 10 and 22 for
        ' these gaps, so its estimate ends 2 px past the bracket line.
        x += 10
        ' calcolo parentesi 
        c1 = New Point(x, y - 2.5 * sy)
        c2 = New Point(x, y + 1.0 * sy)
        g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 280, 160)
        x += 20
        ' calcolo parentesi 
        c1 = New Point(x, y - 2.5 * sy)
        c2 = New Point(x, y + 1.0 * sy)
        g.DrawLine(bluePen, x, c1.Y, x, c2.Y)
        g.DrawLine(bluePen, x, c1.Y, x - 6, c1.Y)
        g.DrawLine(bluePen, x, c2.Y, x - 6, c2.Y)
    End Sub

    ''' <summary>
    ''' Shrinks both font sizes by 0.1 pt per pass, starting from 12/9, until the estimated width
    ''' fits s.Width. Sizes never grow, and a width that fits at 12pt takes one pass. The subscript
    ''' size reaches zero after 90 passes, so for a width too narrow for that the loop stops at the
    ''' last positive size.
    ''' </summary>
    Private Shared Sub CalcoloGumbel(g As Graphics, s As Size, newTcev As Tcev)
        Dim x As Integer
        Dim sz As SizeF
        Dim sy As Single = 12.0F
        Dim ssub As Single = 9.0F
        Dim riduzione As Single = -0.1
        Do
            'reimposto la coordinata x
            x = 2
            ' A Font's size is fixed when it is created, so each trial size needs new fonts. The
            ' fonts of the final pass stay in the shared fields for DrawGumbel.
            RilasciaFont()
            fn = New Font(FontFamily.GenericSansSerif, sy, FontStyle.Regular)
            fni = New Font(FontFamily.GenericSansSerif, sy, FontStyle.Italic)
            fp = New Font(FontFamily.GenericSansSerif, ssub, FontStyle.Regular)
            fpi = New Font(FontFamily.GenericSansSerif, ssub, FontStyle.Italic)
            fs = New Font("Symbol", sy, FontStyle.Regular)
            fsp = New Font("Symbol", ssub, FontStyle.Regular)
            ' F
            sz = g.MeasureString("F", fni)
            ' Each advance below repeats the one DrawGumbel makes for the same piece, minus the
            ' drawing. Brackets and parentheses contribute only their fixed pixel gaps: 4, 2, 2,
            ' 10 and 22.
            x += CInt(sz.Width) - 8
            ' x
            sz = g.MeasureString("x", fpi)
            x += CInt(sz.Width) - 2
            ' =
            sz = g.MeasureString("(x)=", fni)
            x += CInt(sz.Width) - 4
            ' exp
            sz = g.MeasureString("exp", fni)
            x += CInt(sz.Width)
            ' calcolo parentesi
            ' poiché exp richiede due parentesi tonde e 2 parentesi che esprimono parte intera
            x += 4
            ' - exp
            sz = g.MeasureString("-exp", fni)
            x += CInt(sz.Width)
            '  parentesi tonda
            x += 2
            'stampo alfa se c'è
            If Double.IsNaN(newTcev.Alfa) Then
                'stampo - alpha
                sz = g.MeasureString("-a", fs)
                x += CInt(sz.Width)
            Else
                sz = g.MeasureString("-" + newTcev.Alfa.ToString("0.000"), fn)
                x += CInt(sz.Width)
            End If
            ' parentesi tonda
            x += 2
            ' x
            sz = g.MeasureString("x", fni)
            x += CInt(sz.Width) + 2
            'stampo - epsilon se c'è
            If Double.IsNaN(newTcev.Epsilon) Then
                sz = g.MeasureString("- e", fs)
                x += CInt(sz.Width * 0.75)
            Else
                sz = g.MeasureString("- " + newTcev.Epsilon.ToString("0.000"), fn)
                x += CInt(sz.Width * 0.85)
            End If
            ' calcolo parentesi tonde
            x += 10
            ' calcolo parentesi intere
            x += 22
            ' Sizes change only when the estimate is too wide, and an estimate equal to s.Width
            ' counts as fitting. For example, an estimate of 310 against a width of 300 at 12/9
            ' makes the next pass use 11.9/8.9.
            If x > s.Width Then
                sy += riduzione
                ssub += riduzione
            End If
        Loop While x > s.Width AndAlso ssub > 0
    End Sub

    ''' <summary>
    ''' Draws only when ParametriCurvaCrescitaStimati is set. Otherwise nothing is drawn and the
    ''' shared fonts keep whatever sizes the last Calcolo call left.
    ''' </summary>
    Public Shared Sub DrawCurvaCrescita(g As Graphics, s As Size, newTcev As Tcev)
        If newTcev.ParametriCurvaCrescitaStimati Then
            CalcoloCurvaCrescita(g, s, newTcev)
            ' The coefficients are L2 = e^Eta, T2 = e^(Eta/Ts) and T1 = -Ls·L1^(1/Ts). In T1, ^
            ' binds tighter than the unary minus and the product. For example, Ls 2, L1 8 and Ts 3
            ' give 8^(1/3) = 2 and T1 "-4.000", and Eta 0 gives "1.000" for L2 and T2. T1 carries
            ' its own sign, so no plus is drawn before it. CalcoloCurvaCrescita builds identical
            ' strings, so the two must change together.
            Dim L1 As String = "-" + newTcev.L1.ToString("0.000")
            Dim L2 As String = Math.Exp(newTcev.Eta).ToString("0.000")
            Dim T1 As String = (-newTcev.Ls * newTcev.L1 ^ (1 / newTcev.Ts)).ToString("0.000")
            Dim T2 As String = Math.Exp(newTcev.Eta / newTcev.Ts).ToString("0.000")
            Dim sz As SizeF
            Dim sy As Single = fn.Size
            Dim ssub As Single = fp.Size
            Dim x As Integer = 2
            Dim y As Integer = s.Height / 2 + sy / 2
            Dim ysub As Integer = y + 0.2 * ssub
            ' F
            sz = g.MeasureString("F", fni)
            g.DrawString("F", fni, blueBrush, x, y - sz.Height)
            x += CInt(sz.Width) - 8
            ' x
            sz = g.MeasureString("x'", fpi)
            g.DrawString("x'", fpi, blueBrush, x, ysub - sz.Height)
            x += CInt(sz.Width) - 2
            ' =
            sz = g.MeasureString("(x')=", fni)
            g.DrawString("(x')=", fni, blueBrush, x, y - sz.Height)
            x += CInt(sz.Width) - 4
            ' exp
            sz = g.MeasureString("exp", fni)
            g.DrawString("exp", fni, blueBrush, x, y - sz.Height)
            x += CInt(sz.Width)
            ' calcolo parentesi     
            ' poiché exp richiede due parentesi tonde e 2 parentesi che esprimono parte intera
            Dim c1 = New point(x, y - 2.5 * sy)
            Dim c2 = New point(x, y + 1.0 * sy)
            'stampo la prima parentesi
            g.DrawLine(bluePen, x, c1.y, x, c2.y)
            g.DrawLine(bluePen, x, c1.y, x + 6, c1.y)
            g.DrawLine(bluePen, x, c2.y, x + 6, c2.y)
            x += 4
            ' L1
            sz = g.MeasureString(L1, fn)
            g.DrawString(L1, fn, blueBrush, x, y - sz.Height)
            x += CInt(sz.Width)
            ' calcolo parentesi 
            c1 = New Point(x, y - 2.0 * sy)
            c2 = New Point(x, y + 0.5 * sy)
            g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 100, 160)
            x += 2
            ' L2
            sz = g.MeasureString(L2, fn)
            g.DrawString(L2, fn, blueBrush, x, y - sz.Height)
            ' Subtracting 12 and then adding 12 after the arc places the 12 px arc box over the
            ' last 12 px of L2's measured width. The parenthesis therefore closes right after the
            ' digits, and the net advance is L2's full width.
            x += CInt(sz.Width) - 12
            ' calcolo parentesi
            c1 = New Point(x, y - 2.0 * sy)
            c2 = New Point(x, y + 0.5 * sy)
            g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 280, 160)
            x += 12
            ' apice x
            sz = g.MeasureString("-x'", fni)
            ' The exponent -x' is drawn 1.5 of its own heights above y, which raises it half a
            ' line above normal text.
            g.DrawString("-x'", fni, blueBrush, x, CInt(y - 1.5 * sz.Height))
            x += CInt(sz.Width) - 2
            ' T1
            sz = g.MeasureString(T1, fn)
            g.DrawString(T1, fn, blueBrush, x, y - sz.Height)
            x += CInt(sz.Width)
            ' calcolo parentesi
            c1 = New Point(x, y - 2.0 * sy)
            c2 = New Point(x, y + 0.5 * sy)
            g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 100, 160)
            x += 2
            ' T2
            sz = g.MeasureString(T2, fn)
            g.DrawString(T2, fn, blueBrush, x, y - sz.Height)
            x += CInt(sz.Width) - 12
            ' calcolo parentesi
            c1 = New Point(x, y - 2.0 * sy)
            c2 = New Point(x, y + 0.5 * sy)
            g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 280, 160)
            x += 12
            ' apice x
            sz = g.MeasureString("-x'", fni)
            g.DrawString("-x'", fni, blueBrush, x, CInt(y - 1.5 * sz.Height))
            ' The +2 here and the +8 below put the closing bracket 10 px past the exponent.
            ' CalcoloCurvaCrescita adds 2 and then 10, so its estimate ends 2 px past the bracket
            ' line.
            x += CInt(sz.Width) + 2
            ' calcolo parentesi doppie
            x += 8
            ' calcolo parentesi intere
            c1 = New point(x, y - 2.5 * sy)
            c2 = New point(x, y + 1.0 * sy)
            g.DrawLine(bluePen, x, c1.Y, x, c2.Y)
            g.DrawLine(bluePen, x, c1.y, x - 6, c1.Y)
            g.DrawLine(bluePen, x, c2.y, x - 6, c2.Y)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same shrink loop as CalcoloGumbel. It starts at 12 and 9 pt, rebuilds the six
    ''' shared fonts on each pass, and lowers both sizes by 0.1 while the estimate exceeds s.Width
    ''' and the subscript size is still positive. The four coefficient strings are built once,
    ''' before the loop, because they do not depend on font size.
    ''' </summary>
    Private Shared Sub CalcoloCurvaCrescita(g As Graphics, s As Size, newTcev As Tcev)
        Dim L1 As String = "-" + newTcev.L1.ToString("0.000")
        Dim L2 As String = Math.Exp(newTcev.Eta).ToString("0.000")
        Dim T1 As String = (-newTcev.Ls * newTcev.L1 ^ (1 / newTcev.Ts)).ToString("0.000")
        Dim T2 As String = Math.Exp(newTcev.Eta / newTcev.Ts).ToString("0.000")
        Dim x As Integer
        Dim sz As SizeF
        Dim sy As Single = 12.0F
        Dim ssub As Single = 9.0F
        Dim riduzione As Single = -0.1
        Do
            'reimposto la coordinata x
            RilasciaFont()
            fn = New Font(FontFamily.GenericSansSerif, sy, FontStyle.Regular)
            fni = New Font(FontFamily.GenericSansSerif, sy, FontStyle.Italic)
            fp = New Font(FontFamily.GenericSansSerif, ssub, FontStyle.Regular)
            fpi = New Font(FontFamily.GenericSansSerif, ssub, FontStyle.Italic)
            fs = New Font("Symbol", sy, FontStyle.Regular)
            fsp = New Font("Symbol", ssub, FontStyle.Regular)
            x = 2
            ' F
            sz = g.MeasureString("F", fni)
            x += CInt(sz.Width) - 8
            ' x
            sz = g.MeasureString("x'", fpi)
            x += CInt(sz.Width) - 2
            ' =
            sz = g.MeasureString("(x')=", fni)
            x += CInt(sz.Width) - 4
            ' exp
            sz = g.MeasureString("exp", fni)
            x += CInt(sz.Width)
            x += 4
            ' L1
            sz = g.MeasureString(L1, fn)
            x += CInt(sz.Width)
            ' parentesi tonde 
            x += 2
            ' L2
            sz = g.MeasureString(L2, fn)
            x += CInt(sz.Width) - 12
            ' parentesi tonde
            x += 12
            ' apice x
            sz = g.MeasureString("-x'", fni)
            x += CInt(sz.Width) - 2
            ' T1
            sz = g.MeasureString(T1, fn)
            x += CInt(sz.Width)
            '  parentesi tonde
            x += 2
            ' T2
            sz = g.MeasureString(T2, fn)
            x += CInt(sz.Width) - 12
            ' parentesi tonde
            x += 12
            ' apice x
            sz = g.MeasureString("-x'", fni)
            x += CInt(sz.Width) + 2
            ' doppie parentesi
            x += 10
            ' Here too an estimate equal to s.Width ends the loop, and the last pass's fonts are
            ' the ones DrawCurvaCrescita reads.
            If x > s.Width Then
                sy += riduzione
                ssub += riduzione
            End If
        Loop While x > s.Width AndAlso ssub > 0
    End Sub

    ''' <summary>
    ''' ParametriStimati switches all four parameters at once. When it is False, each parameter is a
    ''' Symbol-font letter (L renders as Λ, J as ϑ) with a subscript 1 or 2. When it is True, L1 and
    ''' L2 are shown with two decimals and T1 and T2 with three. CalcoloTcev sets the sizes first.
    ''' </summary>
    Public Shared Sub DrawTcev(g As Graphics, s As Size, newTcev As Tcev)
        CalcoloTcev(g, s, newTcev)
        Dim sz As SizeF
        Dim sy As Single = fn.Size
        Dim ssub As Single = fp.Size
        ' valori di inizio
        Dim x As Integer = 2
        Dim y As Integer = s.Height / 2 + sy / 2
        Dim ysub As Integer = y + 0.2 * ssub        
        ' F
        sz = g.MeasureString("F", fni)
        g.DrawString("F", fni, blueBrush, x, y - sz.Height)
        x += CInt(sz.Width) - 8
        ' x
        sz = g.MeasureString("x", fpi)
        g.DrawString("x", fpi, blueBrush, x, ysub - sz.Height)
        x += CInt(sz.Width) - 2
        ' =
        sz = g.MeasureString("(x)=", fni)
        g.DrawString("(x)=", fni, blueBrush, x, y - sz.Height)
        x += CInt(sz.Width) - 4
        ' exp
        sz = g.MeasureString("exp", fni)
        g.DrawString("exp", fni, blueBrush, x, y - sz.Height)
        x += CInt(sz.Width)
        ' calcolo parentesi     
        ' poiché exp richiede due parentesi tonde e 2 parentesi che esprimono parte intera
        Dim c1 = New point(x, y - 2.5 * sy)
        Dim c2 = New point(x, y + 1.0 * sy)
        'stampo la prima parentesi
        g.DrawLine(bluePen, x, c1.y, x, c2.y)
        g.DrawLine(bluePen, x, c1.y, x + 6, c1.y)
        g.DrawLine(bluePen, x, c2.y, x + 6, c2.y)
        x += 4
        ' -L
        If Not newTcev.ParametriStimati Then
            sz = g.MeasureString("-L", fs)
            g.DrawString("-L", fs, blueBrush, x, y - sz.Height + 2)
            x += CInt(sz.Width)
            ' 1
            Dim szp As SizeF = g.MeasureString("1", fp)
            ' The subscript digit is centred on the current x, so half of it overlaps the letter's
            ' trailing space, and it sits 3 px below the normal text line. Only the other half of
            ' its width is advanced.
            g.DrawString("1", fp, blueBrush, CInt(x - szp.Width / 2), y - szp.Height + 3)
            x += CInt(szp.Width / 2)
        Else
            ' valore 
            sz = g.MeasureString("-" + newTcev.L1.ToString("0.00"), fn)
            g.DrawString("-" + newTcev.L1.ToString("0.00"), fn, blueBrush, x, y - sz.Height)
            x += CInt(sz.Width)
        End If
        ' exp
        sz = g.MeasureString("exp", fni)
        g.DrawString("exp", fni, blueBrush, x, y - sz.Height)
        x += CInt(sz.Width)
        'calcolo parentesi
        c1 = New Point(x, y - 2.5 * sy)
        c2 = New Point(x, y + 1.0 * sy)
        g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 100, 160)
        x += 2
        ' -
        sz = g.MeasureString("-", fni)
        g.DrawString("-", fni, blueBrush, x, y - sz.Height)
        x += CInt(sz.Width) + 2
        ' J
        If Not newTcev.ParametriStimati Then
            sz = g.MeasureString("J", fs)
        Else
            sz = g.MeasureString(newTcev.T1.ToString("0.000"), fn)
        End If
        ' pennino
        Dim apy As Integer = CInt(c1.Y + (c2.Y - c1.Y) / 2)
        Dim apx As Integer = CInt(x + sz.Width / 2)
        g.DrawLine(bluePen, x, apy, x + sz.Width, apy)
        If Not newTcev.ParametriStimati Then
            ' J bar gothic
            g.DrawString("J", fs, blueBrush, CInt(apx - sz.Width / 2), apy + 2)
            ' 1
            Dim szp As SizeF = g.MeasureString("1", fp)       
            ' The subscript digit hangs at the denominator's right edge, centred on that edge and
            ' half its own height below the bar.
            g.DrawString("1", fp, blueBrush, CInt(x + sz.Width - szp.Width / 2), CInt(apy + szp.Height / 2))      
            ' The advance falls 4 px (symbol) or 6 px (number) short of the denominator width, so
            ' the closing arc hugs it. CalcoloTcev uses the same offsets.
            x += CInt(sz.Width) - 4
        Else
            ' valore 
            g.DrawString(newTcev.T1.ToString("0.000"), fn, blueBrush, CInt(apx - sz.Width / 2), apy + 2)
            x += CInt(sz.Width) - 6
        End If
        'x
        Dim szx As SizeF = g.MeasureString("x", fni)
        g.DrawString("x", fni, blueBrush, CInt(apx - szx.Width / 2), CInt(y - 1.5 * szx.Height))
        'calcolo parentesi
        c1 = New Point(x, y - 2.5 * sy)
        c2 = New Point(x, y + 1.0 * sy)
        g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 280, 160)
        ' A 14 px gap clears the closing arc before the second term. That term's leading minus
        ' comes from "-L" or from the "-" put in front of the L2 value.
        x += 14
        ' -L
        If Not newTcev.ParametriStimati Then
            sz = g.MeasureString("-L", fs)
            g.DrawString("-L", fs, blueBrush, x, y - sz.Height + 2)
            x += CInt(sz.Width)
            ' 2
            Dim szp As SizeF = g.MeasureString("2", fp)
            g.DrawString("2", fp, blueBrush, CInt(x - szp.Width / 2), y - szp.Height + 3)
            x += CInt(szp.Width / 2)
        Else
            ' valore 
            sz = g.MeasureString("-" + newTcev.L2.ToString("0.00"), fn)
            g.DrawString("-" + newTcev.L2.ToString("0.00"), fn, blueBrush, x, y - sz.Height)
            x += CInt(sz.Width)
        End If
        ' exp
        sz = g.MeasureString("exp", fni)
        g.DrawString("exp", fni, blueBrush, x, y - sz.Height)
        x += CInt(sz.Width)
        'calcolo parentesi
        c1 = New Point(x, y - 2.5 * sy)
        c2 = New Point(x, y + 1.0 * sy)
        g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 100, 160)
        x += 2
        ' -
        sz = g.MeasureString("-", fni)
        g.DrawString("-", fni, blueBrush, x, y - sz.Height)
        x += CInt(sz.Width) + 2
        ' J
        If Not newTcev.ParametriStimati Then
            sz = g.MeasureString("J", fs)
        Else
            sz = g.MeasureString(newTcev.T2.ToString("0.000"), fn)
        End If
        ' pennino
        apy = CInt(c1.Y + (c2.Y - c1.Y) / 2)
        apx = CInt(x + sz.Width / 2)
        g.DrawLine(bluePen, x, apy, x + sz.Width, apy)
        If Not newTcev.ParametriStimati Then
            ' J bar gothic
            g.DrawString("J", fs, blueBrush, CInt(apx - sz.Width / 2), apy + 2)
            ' 2
            Dim szp As SizeF = g.MeasureString("2", fp)
            g.DrawString("2", fp, blueBrush, CInt(x + sz.Width - szp.Width / 2), CInt(apy + szp.Height / 2))
            x += CInt(sz.Width) - 4
        Else
            ' valore 
            g.DrawString(newTcev.T2.ToString("0.000"), fn, blueBrush, CInt(apx - sz.Width / 2), apy + 2)
            x += CInt(sz.Width) - 6
        End If
        'x
        szx = g.MeasureString("x", fni)
        g.DrawString("x", fni, blueBrush, CInt(apx - szx.Width / 2), CInt(y - 1.5 * szx.Height))
        'calcolo parentesi
        c1 = New Point(x, y - 2.5 * sy)
        c2 = New Point(x, y + 1.0 * sy)
        g.DrawArc(bluePen, c1.X, c1.Y, 12, c2.Y - c1.Y, 280, 160)
        ' The square bracket closes 20 px after the last arc. CalcoloTcev adds 22 here, so its
        ' estimate ends 2 px past this line.
        x += 20
        ' calcolo parentesi 
        Dim cf1 = New Point(x, y - 2.5 * sy)
        Dim cf2 = New Point(x, y + 1.0 * sy)
        g.DrawLine(bluePen, x, cf1.Y, x, cf2.Y)
        g.DrawLine(bluePen, x, cf1.Y, x - 6, cf1.Y)
        g.DrawLine(bluePen, x, cf2.Y, x - 6, cf2.Y)
    End Sub

    ''' <summary>
    ''' Replays DrawTcev's advances at trial sizes and shrinks by 0.1 pt per pass, as CalcoloGumbel
    ''' does. The numerator x and the subscript digits under the bars add nothing, because DrawTcev
    ''' never advances past them. Each fraction contributes only its denominator width less 4 or 6.
    ''' </summary>
    Private Shared Sub CalcoloTcev(g As Graphics, s As Size, newTcev As Tcev)
        Dim x As Integer
        Dim sz, szp As SizeF
        Dim sy As Single = 12.0F
        Dim ssub As Single = 9.0F
        Dim riduzione As Single = -0.1
        Do
            'reimposto la coordinata x
            x = 2
            RilasciaFont()
            fn = New Font(FontFamily.GenericSansSerif, sy, FontStyle.Regular)
            fni = New Font(FontFamily.GenericSansSerif, sy, FontStyle.Italic)
            fp = New Font(FontFamily.GenericSansSerif, ssub, FontStyle.Regular)
            fpi = New Font(FontFamily.GenericSansSerif, ssub, FontStyle.Italic)
            fs = New Font("Symbol", sy, FontStyle.Regular)
            fsp = New Font("Symbol", ssub, FontStyle.Regular)
            ' F
            sz = g.MeasureString("F", fni)
            x += CInt(sz.Width) - 8
            ' x
            sz = g.MeasureString("x", fpi)
            x += CInt(sz.Width) - 2
            ' =
            sz = g.MeasureString("(x)=", fni)
            x += CInt(sz.Width) - 4
            ' exp
            sz = g.MeasureString("exp", fni)
            x += CInt(sz.Width)
            ' calcolo parentesi
            ' poiché exp richiede due parentesi tonde e 2 parentesi che esprimono parte intera
            x += 4
            ' -L
            If Not newTcev.ParametriStimati Then
                sz = g.MeasureString("-L", fs)
                x += CInt(sz.Width)
                ' 1
                szp = g.MeasureString("1", fp)
                ' Adds half the digit width, matching DrawTcev, which centres the digit on the end
                ' of the Symbol letter.
                x += CInt(szp.Width / 2)
            Else
                sz = g.MeasureString("-" + newTcev.L1.ToString("0.00"), fn)
                x += CInt(sz.Width)
            End If
            ' exp
            sz = g.MeasureString("exp", fni)
            x += CInt(sz.Width)
            'calcolo parentesi
            x += 2
            ' -J
            sz = g.MeasureString("-", fni)
            x += CInt(sz.Width) + 2
            If Not newTcev.ParametriStimati Then
                sz = g.MeasureString("J", fs)
            Else
                sz = g.MeasureString(newTcev.T1.ToString("0.000"), fn)
            End If
            ' This repeats the flag test but yields the same advance DrawTcev makes: the
            ' denominator width minus 4 for a symbol or minus 6 for a number.
            If Not newTcev.ParametriStimati Then
                x += CInt(sz.Width) - 4
            Else
                x += CInt(sz.Width) - 6
            End If
            ' -L
            x += 14
            If Not newTcev.ParametriStimati Then
                sz = g.MeasureString("-L", fs)
                x += CInt(sz.Width)
                ' 2
                szp = g.MeasureString("2", fp)
                x += CInt(szp.Width / 2)
            Else
                sz = g.MeasureString("-" + newTcev.L2.ToString("0.00"), fn)
                x += CInt(sz.Width)
            End If
            ' exp
            sz = g.MeasureString("exp", fni)
            x += CInt(sz.Width)
            'calcolo parentesi
            x += 2
            ' -J
            sz = g.MeasureString("-", fni)
            x += CInt(sz.Width) + 2
            ' J
            If Not newTcev.ParametriStimati Then
                sz = g.MeasureString("J", fs)
            Else
                sz = g.MeasureString(newTcev.T2.ToString("0.000"), fn)
            End If
            If Not newTcev.ParametriStimati Then
                x += CInt(sz.Width) - 4
            Else
                x += CInt(sz.Width) - 6
            End If
            ' calcolo parentesi intere
            x += 22
            ' For example, an estimate of 305 against a width of 300 lowers 12/9 to 11.9/8.9 for
            ' the next pass, while an estimate of exactly 300 stops the loop.
            If x > s.Width Then
                sy += riduzione
                ssub += riduzione
            End If
        Loop While x > s.Width AndAlso ssub > 0
    End Sub    
End Class
