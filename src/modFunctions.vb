''' <summary>
''' Holds the shared numeric inputs and lookup tables for a form-driven calculation, plus the
''' helpers that fill, check and read them. fillvars copies the text boxes and combo boxes of a
''' Form1 into the module fields A to M. CheckValues then tests those fields against fixed limits,
''' and Recargo multiplies factors picked from getTabla bands and from M. fillConstTables and
''' fillConstTablesR load the two point tables, and getTablaVal and getTablaValR read them by
''' straight-line interpolation between neighbouring points. IsMychar is a key filter for numeric
''' text with at most one comma, and since all state lives in Public module fields, the fill calls
''' must come before any read.
''' </summary>
Module modFunctions

    ''' <summary>
    ''' Indexes are table 0 to 6, row 0 to 14 and column 0 to 2. Column 1 holds x and column 2 holds
    ''' y. getTablaVal reads only rows 1 to 14 and columns 1 and 2.
    ''' </summary>
    Public ConstTables(6, 14, 2) As Double
    ''' <summary>
    ''' Same layout as ConstTables but with rows 0 to 13, and getTablaValR reads rows 1 to 13.
    ''' fillConstTablesR fills tables 1 to 6 only, so table 0 stays all zeros.
    ''' </summary>
    Public ConstTablesR(6, 13, 2) As Double
    Public CurvaFinal As Double


    Dim D_min As String = "0", D_max As String = "550"
    Dim Evar_min As String = "0", Evar_max As String = "550" 'in order to make them 'sure' that we are inside the limits of our table
    Dim F_min As String = "0", F_max As String = "550"
    Dim G_min As String = "0", G_max As String = "550"
    Dim H_min As String = "0", H_max As String = "550"
    Dim I_min As String = "0", I_max As String = "550"
    Dim J_min As String = "0", J_max As String = "1000"
    Dim K_min As String = "0", K_max As String = "1000"
    Dim L_min As String = "0", L_max As String = "1000"

    ''' <summary>
    ''' Maps a value to a table index by bands whose upper ends are inclusive: (10,25] gives 0,
    ''' (25,36] gives 1, and so on up to (245,550], which gives 6. Both val ≤ 10 and val &gt; 550
    ''' return -1, so a caller cannot tell too low from too high. Example: 132 is above 125 and at
    ''' most 170, so it gives 4.
    ''' </summary>
    Public Function getTabla(ByVal val As Double) As Long
        Select Case val
            Case Is <= 10
                Return -1
            Case Is <= 25
                Return 0
            Case Is <= 36
                Return 1
            Case Is <= 72.5
                Return 2
            Case Is <= 125
                Return 3
            Case Is <= 170
                Return 4
            Case Is <= 245
                Return 5
            Case Is <= 550
                Return 6
            Case Else
                Return -1
        End Select
    End Function

    ''' <summary>
    ''' Tests D to L in order and stops at the first one out of range. It shows one message that
    ''' names that field by its label on frm and gives the allowed range, then returns False, and
    ''' the fields after it are not checked. It reads the module fields, not the text boxes, so
    ''' fillvars must run first. Example: D = 600 fails the first test, the message gives 0 y 550,
    ''' and Evar is never looked at.
    ''' </summary>
    Public Function CheckValues(ByVal frm As Form1) As Boolean
        With frm
            Dim buffer As String = "El valor de "
            Dim bufferFinal As String = "debe encontrarse entre "
            If D < D_min Or D > D_max Then
                MsgBox(buffer & .lblTensPrim.Text & vbCrLf & bufferFinal & D_min & " y " & D_max, MsgBoxStyle.OkOnly, "Error en ingreso de datos") : Return False
            ElseIf Evar < Evar_min Or Evar > Evar_max Then
                MsgBox(buffer & .lblTensNeutPrim.Text & vbCrLf & bufferFinal & Evar_min & " y " & Evar_max, MsgBoxStyle.OkOnly, "Error en ingreso de datos") : Return False
            ElseIf F < F_min Or F > F_max Then
                MsgBox(buffer & .lblTensSec.Text & vbCrLf & bufferFinal & F_min & " y " & F_max, MsgBoxStyle.OkOnly, "Error en ingreso de datos") : Return False
            ElseIf G < G_min Or G > G_max Then
                MsgBox(buffer & .lblTensNeutSec.Text & vbCrLf & bufferFinal & G_min & " y " & G_max, MsgBoxStyle.OkOnly, "Error en ingreso de datos") : Return False
            ElseIf H < H_min Or H > H_max Then
                MsgBox(buffer & .lblTensTerc.Text & vbCrLf & bufferFinal & H_min & " y " & H_max, MsgBoxStyle.OkOnly, "Error en ingreso de datos") : Return False
            ElseIf I < I_min Or I > I_max Then
                MsgBox(buffer & .lblTensNeutTerc.Text & vbCrLf & bufferFinal & I_min & " y " & I_max, MsgBoxStyle.OkOnly, "Error en ingreso de datos") : Return False
            ElseIf J < J_min Or J > J_max Then
                MsgBox(buffer & .lblONANPrim.Text & vbCrLf & bufferFinal & J_min & " y " & J_max, MsgBoxStyle.OkOnly, "Error en ingreso de datos") : Return False
            ElseIf K < K_min Or K > K_max Then
                MsgBox(buffer & .lblONANSec.Text & vbCrLf & bufferFinal & K_min & " y " & K_max, MsgBoxStyle.OkOnly, "Error en ingreso de datos") : Return False
            ElseIf L < L_min Or L > L_max Then
                MsgBox(buffer & .lblONANTerc.Text & vbCrLf & bufferFinal & L_min & " y " & L_max, MsgBoxStyle.OkOnly, "Error en ingreso de datos") : Return False
            End If
            Return True
        End With
    End Function

    ''' <summary>
    ''' Parses the form into the module fields and stops at the first box that cannot be read. The
    ''' result says where it stopped: 0 (Exit Function leaves the Integer default) for the first
    ''' voltage box, 1 to 8 for the following boxes in the order read, and 9 when every field was
    ''' set. Fields assigned before a failure keep their new values, and later ones keep whatever
    ''' they held. Each box is written back with points turned into commas.
    ''' </summary>
    Public Function fillvars(ByVal frm As Form1) As Integer
        With frm
            ' SelectedIndex is -1 when nothing is selected, which makes A zero here and M zero
            ' below, while C keeps the raw index and can be -1.
            A = .cmbTipoTransfo.SelectedIndex + 1
            B = 1
            ' B is 1 unless the second entry of cmbFases is chosen, in which case it is 3.
            If .cmbFases.SelectedIndex = 1 Then B = 3
            C = .cmbCTBC.SelectedIndex
            .txtTensPrim.Text = .txtTensPrim.Text.Replace(".", ",") 'we use the comma, not the point that's why
            If Not IsNumeric(.txtTensPrim.Text) Then Exit Function Else D = CDbl(.txtTensPrim.Text)
            .txtTensNeutPrim.Text = .txtTensNeutPrim.Text.Replace(".", ",")
            If Not IsNumeric(.txtTensNeutPrim.Text) Then Return 1 Else Evar = CDbl(.txtTensNeutPrim.Text)
            .txtTensSec.Text = .txtTensSec.Text.Replace(".", ",")
            ' An empty optional box becomes "0" so it reads as zero instead of failing. D, Evar
            ' and J get no such default, so an empty box there returns a code. A reactor (A = 3)
            ' does not check the optional boxes, and one that is not numeric reads as 0.
            If .txtTensSec.Text.Length = 0 Then .txtTensSec.Text = "0"
            If Not IsNumeric(.txtTensSec.Text) And A <> 3 Then Return 2 Else F = If(IsNumeric(.txtTensSec.Text), CDbl(.txtTensSec.Text), 0)
            .txtTensNeutSec.Text = .txtTensNeutSec.Text.Replace(".", ",")
            If .txtTensNeutSec.Text.Length = 0 Then .txtTensNeutSec.Text = "0"
            If Not IsNumeric(.txtTensNeutSec.Text) And A <> 3 Then Return 3 Else G = If(IsNumeric(.txtTensNeutSec.Text), CDbl(.txtTensNeutSec.Text), 0)
            .txtTensTerc.Text = .txtTensTerc.Text.Replace(".", ",")
            If .txtTensTerc.Text.Length = 0 Then .txtTensTerc.Text = "0"
            If Not IsNumeric(.txtTensTerc.Text) And A <> 3 Then Return 4 Else H = If(IsNumeric(.txtTensTerc.Text), CDbl(.txtTensTerc.Text), 0)
            .txtTensNeutTerc.Text = .txtTensNeutTerc.Text.Replace(".", ",")
            If .txtTensNeutTerc.Text.Length = 0 Then .txtTensNeutTerc.Text = "0"
            If Not IsNumeric(.txtTensNeutTerc.Text) And A <> 3 Then Return 5 Else I = If(IsNumeric(.txtTensNeutTerc.Text), CDbl(.txtTensNeutTerc.Text), 0)
            .txtONANprim.Text = .txtONANprim.Text.Replace(".", ",")
            ' This check has no A <> 3 condition, so J must be numeric for every A, including 3.
            If Not IsNumeric(.txtONANprim.Text) Then Return 6 Else J = CDbl(.txtONANprim.Text)
            .txtONANsec.Text = .txtONANsec.Text.Replace(".", ",")
            If .txtONANsec.Text.Length = 0 Then .txtONANsec.Text = "0"
            If Not IsNumeric(.txtONANsec.Text) And A <> 3 Then Return 7 Else K = If(IsNumeric(.txtONANsec.Text), CDbl(.txtONANsec.Text), 0)
            .txtONANterc.Text = .txtONANterc.Text.Replace(".", ",")
            If .txtONANterc.Text.Length = 0 Then .txtONANterc.Text = "0"
            If Not IsNumeric(.txtONANterc.Text) And A <> 3 Then Return 8 Else L = If(IsNumeric(.txtONANterc.Text), CDbl(.txtONANterc.Text), 0)

            ' M is set last, so any earlier return leaves its old value, and Recargo reads M to
            ' choose CREF.
            M = .cmbTipoRefrig.SelectedIndex + 1
            Return 9
        End With
    End Function

    ''' <summary>
    ''' Reads the curve of one table from rows 1 to 14. The table must be 0 to 6, so the -1 from
    ''' getTabla must be caught before calling. The x values must rise strictly, because the first
    ''' Case that matches picks the segment and equal x values would divide by zero.
    ''' </summary>
    Function getTablaVal(ByVal table As Integer, ByVal val As Double) As Double
        Dim datx(14) As Double, daty(14) As Double
        ' The loop declares its own I, which hides the module field I, so reading a table leaves
        ' that field untouched.
        For I As Integer = 1 To 14
            datx(I) = ConstTables(table, I, 1)
            daty(I) = ConstTables(table, I, 2)
        Next
        ' The cases try each upper x in turn, so the first x at or above val picks the segment,
        ' and a val equal to the first x lands in the first segment and returns its y. A val below
        ' the first x matches the empty Case and leaves with the Double default 0. A val past the
        ' last filled x meets zero rows and reaches Case Else, so 0 marks a val outside the filled
        ' points.
        Select Case val
            Case Is < datx(1)
            Case Is <= datx(2)
                ' Each branch is y(k) + (val − x(k)) × (y(k) − y(k+1)) / (x(k) − x(k+1)). Example
                ' in table 0 with val 3: the first x at or above 3 is x(6) = 5, so k = 5, with x
                ' values 2 and 5 and y values 30.89 and 23.5. This gives 30.89 + 1 × 7.39 / −3 ≈
                ' 28.43.
                Return ((-(datx(1) - val) / (datx(1) - datx(2))) * (daty(1) - daty(2)) + daty(1))
            Case Is <= datx(3)
                Return ((-(datx(2) - val) / (datx(2) - datx(3))) * (daty(2) - daty(3)) + daty(2))
            Case Is <= datx(4)
                Return ((-(datx(3) - val) / (datx(3) - datx(4))) * (daty(3) - daty(4)) + daty(3))
            Case Is <= datx(5)
                Return ((-(datx(4) - val) / (datx(4) - datx(5))) * (daty(4) - daty(5)) + daty(4))
            Case Is <= datx(6)
                Return ((-(datx(5) - val) / (datx(5) - datx(6))) * (daty(5) - daty(6)) + daty(5))
            Case Is <= datx(7)
                Return ((-(datx(6) - val) / (datx(6) - datx(7))) * (daty(6) - daty(7)) + daty(6))
            Case Is <= datx(8)
                Return ((-(datx(7) - val) / (datx(7) - datx(8))) * (daty(7) - daty(8)) + daty(7))
            Case Is <= datx(9)
                Return ((-(datx(8) - val) / (datx(8) - datx(9))) * (daty(8) - daty(9)) + daty(8))
            Case Is <= datx(10)
                Return ((-(datx(9) - val) / (datx(9) - datx(10))) * (daty(9) - daty(10)) + daty(9))
            Case Is <= datx(11)
                Return ((-(datx(10) - val) / (datx(10) - datx(11))) * (daty(10) - daty(11)) + daty(10))
            Case Is <= datx(12)
                Return ((-(datx(11) - val) / (datx(11) - datx(12))) * (daty(11) - daty(12)) + daty(11))
            Case Is <= datx(13)
                Return ((-(datx(12) - val) / (datx(12) - datx(13))) * (daty(12) - daty(13)) + daty(12))
            Case Is <= datx(14)
                Return ((-(datx(13) - val) / (datx(13) - datx(14))) * (daty(13) - daty(14)) + daty(13))
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Uses the same interpolation as getTablaVal, over ConstTablesR with 13 rows. It also returns
    ''' 0 below the first x and past the last filled row, and it needs strictly rising x as well.
    ''' fillConstTablesR must run first, and since it never fills table 0, that table gives 0 for
    ''' every positive val.
    ''' </summary>
    Function getTablaValR(ByVal table As Integer, ByVal val As Double) As Double
        Dim datx(13) As Double, daty(13) As Double
        For I As Integer = 1 To 13
            datx(I) = ConstTablesR(table, I, 1)
            daty(I) = ConstTablesR(table, I, 2)
        Next
        Select Case val
            Case Is < datx(1)
            Case Is <= datx(2)
                Return ((-(datx(1) - val) / (datx(1) - datx(2))) * (daty(1) - daty(2)) + daty(1))
            Case Is <= datx(3)
                Return ((-(datx(2) - val) / (datx(2) - datx(3))) * (daty(2) - daty(3)) + daty(2))
            Case Is <= datx(4)
                Return ((-(datx(3) - val) / (datx(3) - datx(4))) * (daty(3) - daty(4)) + daty(3))
            Case Is <= datx(5)
                Return ((-(datx(4) - val) / (datx(4) - datx(5))) * (daty(4) - daty(5)) + daty(4))
            Case Is <= datx(6)
                Return ((-(datx(5) - val) / (datx(5) - datx(6))) * (daty(5) - daty(6)) + daty(5))
            Case Is <= datx(7)
                Return ((-(datx(6) - val) / (datx(6) - datx(7))) * (daty(6) - daty(7)) + daty(6))
            Case Is <= datx(8)
                Return ((-(datx(7) - val) / (datx(7) - datx(8))) * (daty(7) - daty(8)) + daty(7))
            Case Is <= datx(9)
                Return ((-(datx(8) - val) / (datx(8) - datx(9))) * (daty(8) - daty(9)) + daty(8))
            Case Is <= datx(10)
                Return ((-(datx(9) - val) / (datx(9) - datx(10))) * (daty(9) - daty(10)) + daty(9))
            Case Is <= datx(11)
                Return ((-(datx(10) - val) / (datx(10) - datx(11))) * (daty(10) - daty(11)) + daty(10))
            Case Is <= datx(12)
                Return ((-(datx(11) - val) / (datx(11) - datx(12))) * (daty(11) - daty(12)) + daty(11))
            Case Is <= datx(13)
                Return ((-(datx(12) - val) / (datx(12) - datx(13))) * (daty(12) - daty(13)) + daty(12))
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' This must run before any getTablaVal call. Until then every entry is 0, and every positive
    ''' val returns 0. Tables with fewer than 14 rows end where their filled rows stop, because the
    ''' remaining rows stay 0.
    ''' </summary>
    Sub fillConstTables()
        ConstTables(0, 1, 1) = 0.4 : ConstTables(0, 1, 2) = 41
        ConstTables(0, 2, 1) = 0.7 : ConstTables(0, 2, 2) = 37
        ConstTables(0, 3, 1) = 1.1 : ConstTables(0, 3, 2) = 34.85
        ConstTables(0, 4, 1) = 1.6 : ConstTables(0, 4, 2) = 32.5
        ConstTables(0, 5, 1) = 2 : ConstTables(0, 5, 2) = 30.89
        ConstTables(0, 6, 1) = 5 : ConstTables(0, 6, 2) = 23.5
        ConstTables(0, 7, 1) = 8.4 : ConstTables(0, 7, 2) = 20.5
        ConstTables(0, 8, 1) = 10 : ConstTables(0, 8, 2) = 19.35
        ConstTables(0, 9, 1) = 15 : ConstTables(0, 9, 2) = 17.17
        ConstTables(0, 10, 1) = 20 : ConstTables(0, 10, 2) = 16
        ConstTables(1, 1, 1) = 1 : ConstTables(1, 1, 2) = 43
        ConstTables(1, 2, 1) = 2 : ConstTables(1, 2, 2) = 36
        ConstTables(1, 3, 1) = 3 : ConstTables(1, 3, 2) = 31.31
        ConstTables(1, 4, 1) = 4 : ConstTables(1, 4, 2) = 28.5
        ConstTables(1, 5, 1) = 6 : ConstTables(1, 5, 2) = 23
        ConstTables(1, 6, 1) = 8 : ConstTables(1, 6, 2) = 21
        ConstTables(1, 7, 1) = 15 : ConstTables(1, 7, 2) = 17.17
        ConstTables(1, 8, 1) = 20 : ConstTables(1, 8, 2) = 15.8
        ConstTables(1, 9, 1) = 25 : ConstTables(1, 9, 2) = 15
        ConstTables(1, 10, 1) = 30 : ConstTables(1, 10, 2) = 14.7
        ConstTables(2, 1, 1) = 1 : ConstTables(2, 1, 2) = 113.5
        ConstTables(2, 2, 1) = 4 : ConstTables(2, 2, 2) = 41.7
        ConstTables(2, 3, 1) = 4.8 : ConstTables(2, 3, 2) = 41
        ConstTables(2, 4, 1) = 7.6 : ConstTables(2, 4, 2) = 30
        ConstTables(2, 5, 1) = 12 : ConstTables(2, 5, 2) = 20.61
        ConstTables(2, 6, 1) = 16 : ConstTables(2, 6, 2) = 18.75
        ConstTables(2, 7, 1) = 25 : ConstTables(2, 7, 2) = 17.61
        ConstTables(2, 8, 1) = 30 : ConstTables(2, 8, 2) = 16.58
        ConstTables(2, 9, 1) = 35 : ConstTables(2, 9, 2) = 15.54
        ConstTables(2, 10, 1) = 100 : ConstTables(2, 10, 2) = 14
        ConstTables(3, 1, 1) = 2 : ConstTables(3, 1, 2) = 80
        ConstTables(3, 2, 1) = 4 : ConstTables(3, 2, 2) = 53
        ConstTables(3, 3, 1) = 8 : ConstTables(3, 3, 2) = 40
        ConstTables(3, 4, 1) = 12 : ConstTables(3, 4, 2) = 30
        ConstTables(3, 5, 1) = 16 : ConstTables(3, 5, 2) = 24
        ConstTables(3, 6, 1) = 22.64 : ConstTables(3, 6, 2) = 22.1
        ConstTables(3, 7, 1) = 25 : ConstTables(3, 7, 2) = 20
        ConstTables(3, 8, 1) = 30 : ConstTables(3, 8, 2) = 19.5
        ConstTables(3, 9, 1) = 37.5 : ConstTables(3, 9, 2) = 17
        ConstTables(3, 10, 1) = 50 : ConstTables(3, 10, 2) = 16
        ConstTables(3, 11, 1) = 70 : ConstTables(3, 11, 2) = 15.2
        ConstTables(3, 12, 1) = 90 : ConstTables(3, 12, 2) = 14.5
        ConstTables(3, 13, 1) = 110 : ConstTables(3, 13, 2) = 14
        ' Table 3 is the only table that fills all 14 rows, and the others stop between 10 and 13
        ' rows.
        ConstTables(3, 14, 1) = 250 : ConstTables(3, 14, 2) = 13
        ConstTables(4, 1, 1) = 4 : ConstTables(4, 1, 2) = 110
        ConstTables(4, 2, 1) = 5 : ConstTables(4, 2, 2) = 86
        ConstTables(4, 3, 1) = 10 : ConstTables(4, 3, 2) = 50
        ConstTables(4, 4, 1) = 16 : ConstTables(4, 4, 2) = 35
        ConstTables(4, 5, 1) = 18.7 : ConstTables(4, 5, 2) = 31
        ConstTables(4, 6, 1) = 25 : ConstTables(4, 6, 2) = 27.87
        ConstTables(4, 7, 1) = 32.79 : ConstTables(4, 7, 2) = 24
        ConstTables(4, 8, 1) = 45 : ConstTables(4, 8, 2) = 21
        ConstTables(4, 9, 1) = 60 : ConstTables(4, 9, 2) = 17.5
        ConstTables(4, 10, 1) = 82.95 : ConstTables(4, 10, 2) = 16.5
        ConstTables(4, 11, 1) = 100 : ConstTables(4, 11, 2) = 15
        ConstTables(4, 12, 1) = 150 : ConstTables(4, 12, 2) = 13.5
        ConstTables(4, 13, 1) = 300 : ConstTables(4, 13, 2) = 13
        ConstTables(5, 1, 1) = 5 : ConstTables(5, 1, 2) = 119
        ConstTables(5, 2, 1) = 10 : ConstTables(5, 2, 2) = 75
        ConstTables(5, 3, 1) = 15 : ConstTables(5, 3, 2) = 40.47
        ConstTables(5, 4, 1) = 30 : ConstTables(5, 4, 2) = 27
        ConstTables(5, 5, 1) = 60 : ConstTables(5, 5, 2) = 18.1
        ConstTables(5, 6, 1) = 90 : ConstTables(5, 6, 2) = 14.44
        ConstTables(5, 7, 1) = 150 : ConstTables(5, 7, 2) = 12.8
        ConstTables(5, 8, 1) = 200 : ConstTables(5, 8, 2) = 12.6
        ConstTables(5, 9, 1) = 500 : ConstTables(5, 9, 2) = 12.5
        ConstTables(5, 10, 1) = 1000 : ConstTables(5, 10, 2) = 12.4
        ConstTables(6, 1, 1) = 5 : ConstTables(6, 1, 2) = 135
        ConstTables(6, 2, 1) = 10 : ConstTables(6, 2, 2) = 80
        ConstTables(6, 3, 1) = 20 : ConstTables(6, 3, 2) = 51
        ConstTables(6, 4, 1) = 50 : ConstTables(6, 4, 2) = 32
        ConstTables(6, 5, 1) = 71.2 : ConstTables(6, 5, 2) = 26
        ConstTables(6, 6, 1) = 92.52 : ConstTables(6, 6, 2) = 22
        ConstTables(6, 7, 1) = 100 : ConstTables(6, 7, 2) = 21.6
        ConstTables(6, 8, 1) = 150 : ConstTables(6, 8, 2) = 21.5
        ConstTables(6, 9, 1) = 277.56 : ConstTables(6, 9, 2) = 17.7
        ConstTables(6, 10, 1) = 339.6 : ConstTables(6, 10, 2) = 17
        ConstTables(6, 11, 1) = 1000 : ConstTables(6, 11, 2) = 15.2
    End Sub

    ''' <summary>
    ''' Loads tables 1 to 6 of ConstTablesR with x rising in each, and must run before getTablaValR.
    ''' Row 0 and table 0 stay zero, and the tables use 6 to 13 rows, so a lookup past a table's
    ''' last filled x returns 0.
    ''' </summary>
    Sub fillConstTablesR()
        ConstTablesR(1, 1, 1) = 0.399999 : ConstTablesR(1, 1, 2) = 115
        ConstTablesR(1, 2, 1) = 0.7 : ConstTablesR(1, 2, 2) = 60
        ConstTablesR(1, 3, 1) = 1.1 : ConstTablesR(1, 3, 2) = 33.64
        ConstTablesR(1, 4, 1) = 1.6 : ConstTablesR(1, 4, 2) = 25
        ConstTablesR(1, 5, 1) = 2 : ConstTablesR(1, 5, 2) = 19
        ConstTablesR(1, 6, 1) = 8.4 : ConstTablesR(1, 6, 2) = 10.17
        ConstTablesR(1, 7, 1) = 25 : ConstTablesR(1, 7, 2) = 10
        ConstTablesR(1, 8, 1) = 30 : ConstTablesR(1, 8, 2) = 10

        ConstTablesR(2, 1, 1) = 1 : ConstTablesR(2, 1, 2) = 90
        ConstTablesR(2, 2, 1) = 2 : ConstTablesR(2, 2, 2) = 60
        ConstTablesR(2, 3, 1) = 4 : ConstTablesR(2, 3, 2) = 35
        ConstTablesR(2, 4, 1) = 7.6 : ConstTablesR(2, 4, 2) = 30
        ConstTablesR(2, 5, 1) = 12 : ConstTablesR(2, 5, 2) = 20.61
        ConstTablesR(2, 6, 1) = 16 : ConstTablesR(2, 6, 2) = 18.75
        ConstTablesR(2, 7, 1) = 25 : ConstTablesR(2, 7, 2) = 17.61
        ConstTablesR(2, 8, 1) = 30 : ConstTablesR(2, 8, 2) = 16.58
        ConstTablesR(2, 9, 1) = 35 : ConstTablesR(2, 9, 2) = 15.54
        ConstTablesR(2, 10, 1) = 100 : ConstTablesR(2, 10, 2) = 14

        ConstTablesR(3, 1, 1) = 2 : ConstTablesR(3, 1, 2) = 80
        ConstTablesR(3, 2, 1) = 4 : ConstTablesR(3, 2, 2) = 53
        ConstTablesR(3, 3, 1) = 8 : ConstTablesR(3, 3, 2) = 40
        ConstTablesR(3, 4, 1) = 12 : ConstTablesR(3, 4, 2) = 30
        ConstTablesR(3, 5, 1) = 16 : ConstTablesR(3, 5, 2) = 24
        ConstTablesR(3, 6, 1) = 22.64 : ConstTablesR(3, 6, 2) = 22.1
        ConstTablesR(3, 7, 1) = 30 : ConstTablesR(3, 7, 2) = 19.5
        ConstTablesR(3, 8, 1) = 37.5 : ConstTablesR(3, 8, 2) = 17
        ConstTablesR(3, 9, 1) = 50 : ConstTablesR(3, 9, 2) = 16
        ConstTablesR(3, 10, 1) = 70 : ConstTablesR(3, 10, 2) = 15.2
        ConstTablesR(3, 11, 1) = 90 : ConstTablesR(3, 11, 2) = 14.5
        ConstTablesR(3, 12, 1) = 110 : ConstTablesR(3, 12, 2) = 14
        ConstTablesR(3, 13, 1) = 250 : ConstTablesR(3, 13, 2) = 11

        ConstTablesR(4, 1, 1) = 5 : ConstTablesR(4, 1, 2) = 60
        ConstTablesR(4, 2, 1) = 10 : ConstTablesR(4, 2, 2) = 40
        ConstTablesR(4, 3, 1) = 16 : ConstTablesR(4, 3, 2) = 30
        ConstTablesR(4, 4, 1) = 25 : ConstTablesR(4, 4, 2) = 15
        ConstTablesR(4, 5, 1) = 50 : ConstTablesR(4, 5, 2) = 18
        ConstTablesR(4, 6, 1) = 100 : ConstTablesR(4, 6, 2) = 14

        ConstTablesR(5, 1, 1) = 5 : ConstTablesR(5, 1, 2) = 110
        ConstTablesR(5, 2, 1) = 10 : ConstTablesR(5, 2, 2) = 60
        ConstTablesR(5, 3, 1) = 18.5 : ConstTablesR(5, 3, 2) = 43
        ConstTablesR(5, 4, 1) = 30 : ConstTablesR(5, 4, 2) = 30
        ConstTablesR(5, 5, 1) = 50 : ConstTablesR(5, 5, 2) = 24
        ConstTablesR(5, 6, 1) = 91 : ConstTablesR(5, 6, 2) = 16.5
        ConstTablesR(5, 7, 1) = 150 : ConstTablesR(5, 7, 2) = 15

        ConstTablesR(6, 1, 1) = 5 : ConstTablesR(6, 1, 2) = 120
        ConstTablesR(6, 2, 1) = 10 : ConstTablesR(6, 2, 2) = 88
        ConstTablesR(6, 3, 1) = 20 : ConstTablesR(6, 3, 2) = 46
        ConstTablesR(6, 4, 1) = 28 : ConstTablesR(6, 4, 2) = 36
        ConstTablesR(6, 5, 1) = 50 : ConstTablesR(6, 5, 2) = 25
        ConstTablesR(6, 6, 1) = 84 : ConstTablesR(6, 6, 2) = 17
        ConstTablesR(6, 7, 1) = 1000 : ConstTablesR(6, 7, 2) = 14
    End Sub

    ''' <summary>
    ''' Returns the product of four factors, each 1 unless a case below raises it, and reads the
    ''' module fields, so fillvars must run first. Example: Evar = 132 gives band 4 and CFT 1.05. F
    ''' = 33 and H = 0 give bands 1 and -1, the larger is 1, so CEDIR is 1. M = 3 with Pot_eq = 150
    ''' gives CREF 1.08, and the result is 1.05 × 1 × 1 × 1.08 = 1.134.
    ''' </summary>
    Function Recargo(ByVal Pot_eq As Double) As Double
        Dim CFT As Double, CIF As Double, CEDIR As Double, CREF As Double, Cap_Valor As Double
        Dim val As Integer = getTabla(Evar)
        ' Bands below 3 and the -1 result go to the Else branch, so CFT is never left at its 0
        ' default.
        If val <= 6 AndAlso val >= 3 Then
            Select Case val
                Case 3 : CFT = 1.03
                Case 4 : CFT = 1.05
                Case 5 : CFT = 1.07
                Case 6 : CFT = 1.09
            End Select
        Else
            CFT = 1
        End If
        ' The larger band of F and H decides CEDIR. Since -1 is the lowest result, an empty or
        ' small H never pulls it below F's band. Band 2 has no case of its own and gives 1, as do
        ' -1, 0 and 1.
        val = getTabla(F) : If getTabla(H) > val Then val = getTabla(H)
        Select Case val
            Case 0, 1 : CEDIR = 1
            Case 3 : CEDIR = 1.01
            Case 4 : CEDIR = 1.02
            Case 5 : CEDIR = 1.03
            Case 6 : CEDIR = 1.04
            Case Else : CEDIR = 1
        End Select
        val = getTabla(G) : If getTabla(I) > val Then val = getTabla(I)
        Select Case val
            Case 1 : CIF = 1
            Case 2 : CIF = 1
            Case 3 : CIF = 1
            Case 4 : CIF = 1
            Case 5 : CIF = 1
            Case 6 : CIF = 1
            Case Else : CIF = 1
        End Select
        ' M values 2 to 5 each give their highest CREF for Pot_eq under 100, a middle one under
        ' 300 and the lowest at 300 or more. Any other M, including 0 and 1, gives 1.
        Select Case M
            Case 2
                If Pot_eq < 100 Then
                    CREF = 1.05
                ElseIf Pot_eq < 300 Then
                    CREF = 1.04
                Else
                    CREF = 1.03
                End If
            Case 3
                If Pot_eq < 100 Then
                    CREF = 1.09
                ElseIf Pot_eq < 300 Then
                    CREF = 1.08
                Else
                    CREF = 1.07
                End If
            Case 4
                If Pot_eq < 100 Then
                    CREF = 1.17
                ElseIf Pot_eq < 300 Then
                    CREF = 1.14
                Else
                    CREF = 1.12
                End If
            Case 5
                If Pot_eq < 100 Then
                    CREF = 1.2
                ElseIf Pot_eq < 300 Then
                    CREF = 1.17
                Else
                    CREF = 1.15
                End If
            Case Else
                CREF = 1
        End Select

        Cap_Valor = CFT * CEDIR * CIF * CREF

        Return Cap_Valor
    End Function

    ''' <summary>
    ''' Returns False for keys it lets through and True for the rest. It lets through backspace, any
    ''' character Char.IsNumber accepts, and a comma only while data holds no comma. Split yields
    ''' one piece more than there are commas, so p counts commas: with data "12,5" p is 1, and a
    ''' second comma returns True. Points and minus signs also return True.
    ''' </summary>
    Function IsMychar(ByVal data As String, ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        If Asc(e.KeyChar) = Keys.Back Or Char.IsNumber(e.KeyChar) Then
            Return False
        ElseIf e.KeyChar = "," Then
            Dim ary() As String, p As Integer
            ary = Split(data, ",") : p = ary.Length - 1
            If p = 0 Then Return False Else Return True
        End If
        Return True
    End Function

    ''' <summary>
    ''' D to L hold the parsed box values set by fillvars and read by CheckValues and Recargo. An
    ''' optional box left empty, or one that is not numeric when A is 3, leaves 0 here.
    ''' </summary>
    Public D As Double
    Public Evar As Double
    Public F As Double
    Public G As Double
    Public H As Double
    Public I As Double
    Public J As Double
    Public K As Double
    Public L As Double
    Public M As Double
    Public C As Double
    ''' <summary>
    ''' A is the type combo index plus 1, and the value 3 turns on the lenient branch for the
    ''' optional boxes in fillvars.
    ''' </summary>
    Public A As Integer
    Public B As Integer


    Public FobBase As Double
    Public tmpVal As Double
    Public tmp As Double


End Module
