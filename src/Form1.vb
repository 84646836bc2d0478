' Prices a piece of equipment from the form's inputs and shows the result as currency. The
' calculate handler first runs fillvars, CheckValues and getTabla. It then computes PrecioI from
' the inputs for one of six A/B combinations and looks that value up with getTablaVal or
' getTablaValR. Finally it scales the price by Recargo, the D=44 factor and the C=1 surcharge.
' Load fills the constant tables, and changing the equipment type resets every field and rebuilds
' the cooling and CTBC choices.
Imports System.Globalization

Public Class Form1

    Private Sub btnCalcula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcula.Click

        Dim Precio, PrecioI As Double
        Dim errormessage As String
        Dim error_in As String = "Valor erróneo para " & vbNewLine
        Dim valorTabla As Double

        ' Any code other than 9 is treated as an input error, and codes 0 to 8 each name the field
        ' label shown in the message.
        Dim codigoCampo As Double = fillvars(Me)

        If codigoCampo <> 9 Then 'Error en input
            Select Case codigoCampo 'fillvars reporta TAG number para campo mal llenado.
                Case 0 : errormessage = error_in & lblTensPrim.Text
                Case 1 : errormessage = error_in & lblTensNeutPrim.Text
                Case 2 : errormessage = error_in & lblTensSec.Text
                Case 3 : errormessage = error_in & lblTensNeutSec.Text
                Case 4 : errormessage = error_in & lblTensTerc.Text
                Case 5 : errormessage = error_in & lblTensNeutTerc.Text
                Case 6 : errormessage = error_in & lblONANPrim.Text
                Case 7 : errormessage = error_in & lblONANSec.Text
                Case 8 : errormessage = error_in & lblONANTerc.Text
            End Select
            MsgBox(errormessage, , "Error en ingreso de datos")
            Exit Sub
        End If

        If CheckValues(Me) = False Then Exit Sub

        ' A result of -1 means no table fits. Tables 0 and 1 are accepted here but are rejected
        ' below for every A=2 and A=3 case.
        Dim tabla As Integer = getTabla(D)

        If tabla = -1 Then
            MsgBox("Tensión primaria fuera de rango", , "Error en ingreso de datos")
            Exit Sub
        End If


        If A = 1 And B = 3 Then ' Trafo - Monofásico
            ' With J=10, K=6 and L=4, PrecioI is 20/2 = 10.
            PrecioI = (J + K + L) / 2
            valorTabla = getTablaVal(tabla, PrecioI)
            ' Jumping to MostrarPrecio skips every multiplier. Precio is still its default 0, so
            ' the field shows a zero amount rather than keeping the old price.
            If valorTabla = 0 Then MsgBox("Error - Fuera de rango de potencias", , "Error") : GoTo MostrarPrecio
        ElseIf A = 1 And B = 1 Then ' Trafo Trifásico o Banco Monofásico
            ' This is three times the single-phase value, so the same J, K and L give 30.
            PrecioI = 3 * (J + K + L) / 2 ' Potencia es la potencia unitaria del tipo ONAN
            valorTabla = getTablaVal(tabla, PrecioI)
            If valorTabla = 0 Then MsgBox("Error - Fuera de rango de potencias", , "Error") : GoTo MostrarPrecio
        ElseIf A = 2 And B = 3 Then ' Autotrafo - Monofásico
            If tabla = 1 Or tabla = 0 Then MsgBox("Error - Programa no calcula este tipo de equipo", , "Error") : GoTo MostrarPrecio
            ' Only the (D-F)/D share of J+K is counted. With D=220, F=110, J=K=100 and L=20, this
            ' gives (0.5*200+20)/2 = 60.
            PrecioI = ((D - F) / D * (J + K) + L) / 2
            valorTabla = getTablaVal(tabla, PrecioI)
            If valorTabla = 0 Then MsgBox("Error - Fuera de rango de potencias", , "Error") : GoTo MostrarPrecio
        ElseIf A = 2 And B = 1 Then ' Autotrafo - Trifásico o Banco
            If tabla = 1 Or tabla = 0 Then MsgBox("Error - Programa no calcula este tipo de equipo", , "Error") : GoTo MostrarPrecio
            PrecioI = 3 * ((D - F) / D * (J + K) + L) / 2 ' Potencia Unitaria
            valorTabla = getTablaVal(tabla, PrecioI)
            If valorTabla = 0 Then MsgBox("Error - Fuera de rango de potencias", , "Error") : GoTo MostrarPrecio
        ElseIf A = 3 And B = 3 Then ' Reactor - Monofásico
            If tabla = 1 Or tabla = 0 Then MsgBox("Error - Programa no calcula este tipo de equipo", , "Error") : GoTo MostrarPrecio
            PrecioI = J ' Reactor Monofásico
            ' This case uses the separate table set that fillConstTablesR loads on startup, and J
            ' alone is the lookup value.
            valorTabla = getTablaValR(tabla, PrecioI)
            If valorTabla = 0 Then MsgBox("Error - Fuera de rango de potencias", , "Error") : GoTo MostrarPrecio
        ElseIf A = 3 And B = 1 Then ' Reactor Trifásico o Banco de reactores
            If tabla = 1 Or tabla = 0 Then MsgBox("Error - Programa no calcula este tipo de equipo", , "Error") : GoTo MostrarPrecio
            PrecioI = 3 * J ' Reactor Unitario
            valorTabla = getTablaValR(tabla, PrecioI)
            If valorTabla = 0 Then MsgBox("Error - Fuera de rango de potencias", , "Error") : GoTo MostrarPrecio
        End If

        If B = 1 Then
            ' For B=1 the table value is taken per third and raised 30%. For example, PrecioI=36
            ' and valorTabla=5 give 36*5/3*1.3 = 78.
            Precio = PrecioI * valorTabla / 3 * 1.3
        Else
            ' For B=3 the table value is applied directly, so PrecioI=10 and valorTabla=5 give 50.
            Precio = PrecioI * valorTabla
        End If


        ' Recargo is keyed on PrecioI, not on D. A zero result ends the handler before
        ' MostrarPrecio, so txtPrecio keeps whatever it showed before.
        Dim mFactor As Double = Recargo(PrecioI)
        If mFactor = 0 Then
            MsgBox("Tensión primaria fuera de rango", , "Error en ingreso de datos")
            Exit Sub
        Else
            ' Continuing the B=1 example, 78 with a factor of 1.2 becomes 78*1.2*1000 = 93600.
            Precio = Precio * mFactor * 1000
        End If
        ' Every step up to here is multiplicative, so placing this 0.95 factor before or after
        ' Recargo gives the same result.
        If D = 44 Then
            Precio = Precio * 0.95
        End If

        If C = 1 Then
            ' The fixed 100000 is added after all the factors, so it is never scaled by them. The
            ' earlier 93600 becomes 93600*1.1+100000 = 202960.
            Precio = Precio * 1.1 + 100000
        End If

MostrarPrecio:
        ' "C0" formats the value as currency with no decimals, using the machine's current
        ' culture, so the symbol and separators depend on locale.
        txtPrecio.Text = Precio.ToString("C0", CultureInfo.CurrentCulture)

    End Sub
    ''' <summary>
    ''' Handling F1 here catches the key whichever control has focus. Returning True stops the key
    ''' from reaching that control, and every other key goes to the base handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As _
         System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) _
         As Boolean

        Dim ayudatext As String

        Select Case keyData

            Case Keys.F1
                ayudatext = "- Se deben introducir todos los valores solicitados por el programa." & vbNewLine
                ayudatext = ayudatext & "- Si un valor no exite, por ejemplo ""Tensión Terciaria"" por no tener terciario se debe escribir ""0""." & vbNewLine
                ayudatext = ayudatext & "- Para los equipos monofásicos se debe ingresar la tensión ""entre fases"" (como si fueran trifásicos), pero para la potencia del enrollado se debe ingresar la correspondiente a la unida monofásica." & vbNewLine
                ayudatext = ayudatext & "- El precio obtenido es el precio por el equipo puesto en Puerto Chileno listo para transporte nacional o ex-fábrica nacional." & vbNewLine
                ayudatext = ayudatext & "- Si el enrollado es ""delta"" en ""Tensión Neutro enrollado"" indicar la misma tensión que la tensión del enrollado." & vbNewLine
                ayudatext = ayudatext & "- El programa tiene límites de cálculo los que aparecerán como mensajes de error." & vbNewLine
                MsgBox(ayudatext, MsgBoxStyle.Information, "Ayuda")
                Return True

            Case Else
                ' Call the base class method.
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select

    End Function
    ''' <summary>
    ''' The constant tables must be loaded before any calculation runs. Setting cmbTipoTransfo can
    ''' raise SelectedIndexChanged, which rebuilds the other combos, so they are set to index 0
    ''' again afterwards.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fillConstTables()
        fillConstTablesR()
        cmbTipoTransfo.SelectedIndex = 0
        cmbFases.SelectedIndex = 0
        cmbCTBC.SelectedIndex = 0
        cmbTipoRefrig.SelectedIndex = 0
    End Sub

    Private Sub txtTensPrim_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTensPrim.KeyPress

        ' The field's current text is passed with the key. When IsMychar returns True, Handled is
        ' set and the keystroke is dropped.
        e.Handled = IsMychar(sender.text, e)

    End Sub
    Private Sub txtTensNeutPrim_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTensNeutPrim.KeyPress

        e.Handled = IsMychar(sender.text, e)

    End Sub
    Private Sub txtTensSec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTensSec.KeyPress

        e.Handled = IsMychar(sender.text, e)

    End Sub
    Private Sub txtTensNeutSec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTensNeutSec.KeyPress

        e.Handled = IsMychar(sender.text, e)

    End Sub
    Private Sub txtTensTerc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTensTerc.KeyPress

        e.Handled = IsMychar(sender.text, e)

    End Sub
    Private Sub txtTensNeutTerc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTensNeutTerc.KeyPress

        e.Handled = IsMychar(sender.text, e)

    End Sub
    Private Sub txtONANprim_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtONANprim.KeyPress

        e.Handled = IsMychar(sender.text, e)

    End Sub
    Private Sub txtONANsec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtONANsec.KeyPress

        e.Handled = IsMychar(sender.text, e)

    End Sub
    Private Sub txtONANterc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtONANterc.KeyPress

        e.Handled = IsMychar(sender.text, e)

    End Sub
    Private Sub picLORRALOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLORRALOR.Click
        MsgBox("Consultorías LORRALOR Ltda." & vbNewLine & "contacto@consultora.example", MsgBoxStyle.Information, "Contacto")
    End Sub

    ''' <summary>
    ''' ResetForm runs while the old combo items are still present, and only then are the lists
    ''' cleared. Index 2 gets the unit MVAr, a single ONAN and NO choice, and disabled secondary and
    ''' tertiary fields. Every other index gets MVA and the full lists.
    ''' </summary>
    Private Sub cmbTipoTransfo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoTransfo.SelectedIndexChanged
        'limpiar información
        ResetForm()
        cmbTipoRefrig.Items.Clear()
        cmbCTBC.Items.Clear()

        Dim tag1 As String

        If cmbTipoTransfo.SelectedIndex = 2 Then
            tag1 = "MVAr"
            EnableDisableTxt(False)
            cmbTipoRefrig.Items.Add("ONAN")
            cmbCTBC.Items.Add("NO")
        Else
            tag1 = "MVA"
            EnableDisableTxt(True)
            cmbTipoRefrig.Items.Add("ONAN")
            cmbTipoRefrig.Items.Add("ONAN/ONAF")
            cmbTipoRefrig.Items.Add("ONAN/ONAF1/ONAF2")
            cmbTipoRefrig.Items.Add("ONAN/0NAF/OFAF")
            cmbTipoRefrig.Items.Add("OFWF")
            cmbCTBC.Items.Add("NO")
            cmbCTBC.Items.Add("SI")
        End If

        ' Both lists were just refilled with at least one item, so index 0 is always valid here.
        cmbTipoRefrig.SelectedIndex = 0
        cmbCTBC.SelectedIndex = 0

        Label10.Text = tag1
        Label11.Text = tag1
        Label12.Text = tag1

    End Sub

    ''' <summary>
    ''' The enabled colour is copied from Label5, which this method never changes, so re-enabled
    ''' labels match the rest of the form. Disabled ones turn gray.
    ''' </summary>
    Private Sub EnableDisableTxt(ByVal var As Boolean)
        Dim tagcolor As Color
        If var = True Then
            tagcolor = Label5.ForeColor
        Else
            tagcolor = Color.Gray
        End If

        txtTensSec.Enabled = var
        txtTensNeutSec.Enabled = var
        txtTensTerc.Enabled = var
        txtTensNeutTerc.Enabled = var
        txtONANsec.Enabled = var
        txtONANterc.Enabled = var
        Label6.ForeColor = tagcolor
        Label7.ForeColor = tagcolor
        Label8.ForeColor = tagcolor
        Label9.ForeColor = tagcolor
        Label11.ForeColor = tagcolor
        Label12.ForeColor = tagcolor
        lblTensSec.ForeColor = tagcolor
        lblTensNeutSec.ForeColor = tagcolor
        lblTensTerc.ForeColor = tagcolor
        lblTensNeutTerc.ForeColor = tagcolor
        lblONANSec.ForeColor = tagcolor
        lblONANTerc.ForeColor = tagcolor

    End Sub

    ''' <summary>
    ''' This also clears txtPrecio, so a price never stays on screen after the equipment type
    ''' changes. Setting index 0 needs each combo to hold at least one item at that moment.
    ''' </summary>
    Private Sub ResetForm()
        cmbFases.SelectedIndex = 0
        cmbCTBC.SelectedIndex = 0
        cmbTipoRefrig.SelectedIndex = 0
        txtTensPrim.Text = ""
        txtTensNeutPrim.Text = ""
        txtTensSec.Text = ""
        txtTensNeutSec.Text = ""
        txtTensTerc.Text = ""
        txtTensNeutTerc.Text = ""
        txtONANprim.Text = ""
        txtONANsec.Text = ""
        txtONANterc.Text = ""
        txtPrecio.Text = ""
    End Sub

End Class
