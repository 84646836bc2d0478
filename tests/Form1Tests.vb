<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test opens Form1 as the program does, in the es-CL culture the program expects, with the
''' pricing tables emptied first so that only the form's Load can fill them.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The form under test, opened fresh by the constructor for each test and disposed after it.
    ''' </summary>
    Private ReadOnly frm As Form1

    ''' <summary>
    ''' xUnit creates a new instance of this class for every test, so this setup runs once per test.
    ''' The tables are module-level state that all tests share, so the tests must not run in
    ''' parallel.
    ''' </summary>
    Public Sub New()
        ' The culture must be set before the form is built, because prices are expected in es-CL
        ' format. There "." groups thousands, as in "$1.502.375", and "," is the decimal
        ' separator.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("es-CL")
        ' Zeroing both arrays means a passing check on their contents can only come from the
        ' form's Load, not from an earlier test.
        Array.Clear(ConstTables, 0, ConstTables.Length)
        Array.Clear(ConstTablesR, 0, ConstTablesR.Length)
        frm = New Form1()
        ' Show raises the form's Load event, which fills the tables and sets the combo-box
        ' defaults.
        frm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the action and closes each message box that it opens, returning them as "caption: text".
    ''' </summary>
    Private Function Dialogs(ByVal action As Action) As List(Of String)
        ' This list is filled on the UI thread from inside the Tick handler, while the action is
        ' still running.
        Dim shown As New List(Of String)
        ' A Windows Forms timer ticks through the message loop. A modal message box runs its own
        ' loop, so the timer can close the box even while the action is blocked in it.
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                        ' The message text is read by reflection from a private
                                        ' field of the box's form, because the form only exposes
                                        ' its caption through Text.
                                        shown.Add(box.Text & ": " & box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                        box.Close()
                                    Next
                                End Sub
        closer.Start()
        ' The action runs synchronously here. An empty result means it opened no modal box.
        action()
        ' The timer is disposed before returning so it cannot close a dialog opened later by
        ' another step.
        closer.Dispose()
        Return shown
    End Function

    ''' <summary>
    ''' Picks the type and phases, fills the nine boxes from values split on "|", then presses Calcular.
    ''' </summary>
    Private Function Calcular(ByVal tipo As Integer, ByVal fases As Integer, ByVal valores As String, Optional ByVal refrig As Integer = 0, Optional ByVal ctbc As Integer = 0) As List(Of String)
        ' The type and phases are chosen before the boxes are filled. Choosing a reactor clears
        ' the primary voltage box and shrinks the cooling and CTBC lists, which would undo or
        ' invalidate values set earlier.
        frm.cmbTipoTransfo.SelectedIndex = tipo
        frm.cmbFases.SelectedIndex = fases
        Dim boxes() As TextBox = {frm.txtTensPrim, frm.txtTensNeutPrim, frm.txtTensSec, frm.txtTensNeutSec, frm.txtTensTerc, frm.txtTensNeutTerc, frm.txtONANprim, frm.txtONANsec, frm.txtONANterc}
        Dim parts() As String = valores.Split("|"c)
        For n As Integer = 0 To boxes.Length - 1
            ' The values string needs at least nine "|"-separated parts. An empty part leaves that
            ' box blank, for example the tertiary boxes in "220|145|110|110|||100|100|".
            boxes(n).Text = parts(n)
        Next
        ' With a reactor, both lists hold a single item, so only index 0 is valid for it.
        frm.cmbTipoRefrig.SelectedIndex = refrig
        frm.cmbCTBC.SelectedIndex = ctbc
        Return Dialogs(Sub() frm.btnCalcula.PerformClick())
    End Function

    <Fact>
    Sub Start_LoadFillsTablesAndSetsDefaults()
        ' These values can only be present if Load filled the tables that the constructor cleared.
        Assert.Equal(0.4, ConstTables(0, 1, 1))
        Assert.Equal(1000, ConstTablesR(6, 7, 1))
        Assert.Equal(New Size(148, 48), frm.picLORRALOR.Image.Size)
        Assert.NotNull(frm.BackgroundImage)
        Assert.Equal("Transformador", frm.cmbTipoTransfo.Text)
        Assert.Equal({"NO", "SI"}, frm.cmbCTBC.Items.Cast(Of String)())
        Assert.Equal("NO", frm.cmbCTBC.Text)
        Assert.Equal(5, frm.cmbTipoRefrig.Items.Count)
        Assert.Equal("ONAN", frm.cmbTipoRefrig.Text)
    End Sub

    <Theory>
    <InlineData(0, 1, "220|145|110|110|||100|100|", 0, 0, "$1.502.375")>
    <InlineData(0, 0, "44|44|23|23|||10|10|", 0, 0, "$204.763")>
    <InlineData(0, 0, "100|100|||||100|20|", 0, 0, "$1.084.590")>
    <InlineData(1, 1, "220|145|110|110|||100|100|20", 1, 1, "$1.430.217")>
    <InlineData(2, 0, "220|145|||||30||", 0, 0, "$683.166")>
    Sub Calcular_PricesTransformerAutotransformerAndReactor(ByVal tipo As Integer, ByVal fases As Integer, ByVal valores As String, ByVal refrig As Integer, ByVal ctbc As Integer, ByVal precio As String)
        ' A successful calculation opens no message box and writes the formatted price.
        Assert.Empty(Calcular(tipo, fases, valores, refrig, ctbc))
        Assert.Equal(precio, frm.txtPrecio.Text)
    End Sub

    <Theory>
    <InlineData(0, "220|145|110|110|||x|100|", "Error en ingreso de datos: Valor erróneo para " & vbCrLf & "Potencia ONAN Primario", "")>
    <InlineData(0, "220|145|110|600|||100|100|", "Error en ingreso de datos: El valor de Tensión Neutro Secundario" & vbCrLf & "debe encontrarse entre 0 y 550", "")>
    <InlineData(0, "10|10|||||1||", "Error en ingreso de datos: Tensión primaria fuera de rango", "")>
    <InlineData(0, "220|145|110|110|||2||", "Error: Error - Fuera de rango de potencias", "$0")>
    <InlineData(1, "36|36|20|20|||10|10|", "Error: Error - Programa no calcula este tipo de equipo", "$0")>
    <InlineData(2, "25|25|||||10||", "Error: Error - Programa no calcula este tipo de equipo", "$0")>
    Sub Calcular_ReportsBadInput(ByVal tipo As Integer, ByVal valores As String, ByVal mensaje As String, ByVal precio As String)
        ' Input errors carry the "Error en ingreso de datos" caption and leave the price blank.
        ' Calculation errors use the "Error" caption and set the price to "$0".
        Assert.Equal(mensaje, Assert.Single(Calcular(tipo, 1, valores)))
        Assert.Equal(precio, frm.txtPrecio.Text)
    End Sub

    <Fact>
    Sub TipoTransfo_ReactorDisablesSecondaryAndTertiaryAndTransformerRestoresThem()
        frm.txtTensPrim.Text = "220"
        frm.cmbTipoTransfo.SelectedIndex = 2
        ' Switching to a reactor also clears what was already typed in the primary box.
        Assert.Equal("", frm.txtTensPrim.Text)
        Assert.False(frm.txtTensSec.Enabled)
        Assert.False(frm.txtONANterc.Enabled)
        Assert.Equal(Color.Gray, frm.lblTensSec.ForeColor)
        Assert.Equal("MVAr", frm.Label10.Text)
        Assert.Equal({"ONAN"}, frm.cmbTipoRefrig.Items.Cast(Of String)())
        Assert.Equal({"NO"}, frm.cmbCTBC.Items.Cast(Of String)())
        frm.cmbTipoTransfo.SelectedIndex = 0
        Assert.True(frm.txtTensSec.Enabled)
        ' Going back to a transformer restores the label to the colour of a label that never
        ' changes.
        Assert.Equal(frm.Label5.ForeColor, frm.lblTensSec.ForeColor)
        Assert.Equal("MVA", frm.Label11.Text)
        Assert.Equal(5, frm.cmbTipoRefrig.Items.Count)
        Assert.Equal({"NO", "SI"}, frm.cmbCTBC.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub KeyPress_LetsDigitsBackspaceAndOneCommaThrough()
        Dim accepted = Function(text As String, key As Char) As Boolean
                           frm.txtTensPrim.Text = text
                           Dim args As New KeyPressEventArgs(key)
                           ' Calling the protected OnKeyPress by reflection raises the text box's
                           ' KeyPress handlers without real keyboard input. A handler rejects a
                           ' key by setting Handled.
                           GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.txtTensPrim, {args})
                           Return Not args.Handled
                       End Function
        Assert.True(accepted("", "7"c))
        Assert.True(accepted("7", ChrW(8)))
        Assert.True(accepted("7", ","c))
        ' A second comma is refused. A period is refused too, because the comma is the only
        ' decimal separator accepted.
        Assert.False(accepted("7,5", ","c))
        Assert.False(accepted("7", "."c))
        Assert.False(accepted("7", "a"c))
    End Sub

    <Fact>
    Sub F1_ShowsHelp()
        Dim handled As Object = Nothing
        ' ProcessCmdKey is a protected override, so it is called by reflection with an empty
        ' message. Its Boolean result says whether the form consumed F1.
        Dim shown = Dialogs(Sub() handled = GetType(Form1).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {New Message(), Keys.F1}))
        Assert.True(handled)
        Assert.StartsWith("Ayuda: - Se deben introducir todos los valores", Assert.Single(shown))
    End Sub

    <Fact>
    Sub Logo_ClickShowsContact()
        ' OnClick is protected on Control, so the logo's Click handlers are reached by reflection.
        Dim shown = Dialogs(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.picLORRALOR, {EventArgs.Empty}))
        Assert.Equal("Contacto: Consultorías LORRALOR Ltda." & vbCrLf & "contacto@consultora.example", Assert.Single(shown))
    End Sub

    <Fact>
    Sub GetTabla_UpperBoundsAreInclusiveAndBothEndsAreOutOfRange()
        Dim voltages() As Double = {10, 10.1, 25, 25.1, 36, 36.1, 72.5, 72.6, 125, 125.1, 170, 170.1, 245, 245.1, 550, 550.1}
        ' Each pair straddles a boundary. For example, 25 maps to 0 and 25.1 maps to 1, so upper
        ' bounds are inclusive. Values at or below 10, or above 550, give -1.
        Assert.Equal({-1L, 0, 0, 1, 1, 2, 2, 3, 3, 4, 4, 5, 5, 6, 6, -1}, voltages.Select(Function(v) getTabla(v)))
    End Sub

    <Fact>
    Sub GetTablaVal_InterpolatesInsideTheCurveAndGivesZeroOutsideIt()
        ' Just below the first tabulated power, and just above the last, the lookup gives 0
        ' instead of extrapolating.
        Assert.Equal(0, getTablaVal(0, 0.39))
        Assert.Equal(41, getTablaVal(0, 0.4), 6)
        Assert.Equal(33.91, getTablaVal(0, 1.3), 6)
        Assert.Equal(16, getTablaVal(0, 20), 6)
        Assert.Equal(0, getTablaVal(0, 20.1))
        Assert.Equal(13.25, getTablaVal(4, 225), 6)
        Assert.Equal(16.682927, getTablaValR(5, 90), 6)
    End Sub

    <Fact>
    Sub Fillvars_ReturnsTheCodeOfTheFirstBadBoxAndZeroForAnEmptyOptionalOne()
        ' On a freshly opened form with every box empty, fillvars reports 0.
        Assert.Equal(0, fillvars(frm))
        frm.txtTensPrim.Text = "220"
        frm.txtTensNeutPrim.Text = "145"
        frm.txtTensNeutTerc.Text = "x"
        ' Only the first failing box is reported. Here "x" in the tertiary neutral box gives 5.
        ' Emptying that box moves the failure to the next required one, giving 6.
        Assert.Equal(5, fillvars(frm))
        frm.txtTensNeutTerc.Text = ""
        Assert.Equal(6, fillvars(frm))
        frm.txtONANprim.Text = "12.5"
        ' The test expects 9 once every box passes. An empty secondary box is then written back as
        ' "0", and the primary ONAN power is stored in J.
        Assert.Equal(9, fillvars(frm))
        Assert.Equal("0", frm.txtTensSec.Text)
        Assert.Equal(12.5, J)
        frm.cmbTipoTransfo.SelectedIndex = 2
        frm.txtTensPrim.Text = "220" : frm.txtTensNeutPrim.Text = "145" : frm.txtONANprim.Text = "30"
        ' With a reactor selected, even a lone "," in the secondary box passes, and F stays 0.
        frm.txtTensSec.Text = ","
        Assert.Equal(9, fillvars(frm))
        Assert.Equal(0, F)
    End Sub

    <Theory>
    <InlineData(72.5, 0, 0, 1, 50, 1.0)>
    <InlineData(125, 0, 0, 1, 50, 1.03)>
    <InlineData(550, 0, 0, 1, 50, 1.09)>
    <InlineData(20, 72.5, 0, 1, 50, 1.0)>
    <InlineData(20, 33, 245, 1, 50, 1.03)>
    <InlineData(20, 0, 0, 2, 99.9, 1.05)>
    <InlineData(20, 0, 0, 3, 100, 1.08)>
    <InlineData(20, 0, 0, 4, 300, 1.12)>
    <InlineData(20, 0, 0, 5, 50, 1.2)>
    Sub Recargo_FactorsByVoltageClassAndByCoolingAndPower(ByVal neutro As Double, ByVal secundario As Double, ByVal terciario As Double, ByVal refrig As Integer, ByVal potencia As Double, ByVal factor As Double)
        ' Recargo reads these shared module variables and takes only the power as an argument, so
        ' each case must set all of them first. Leftovers from another test would change the
        ' factor.
        Evar = neutro : F = secundario : H = terciario : G = 0 : I = 0 : M = refrig
        ' The factor follows the voltage values and the cooling index with power. For example,
        ' cooling index 2 at power 99.9 gives 1.05, and cooling index 3 at power 100 gives 1.08.
        Assert.Equal(factor, Recargo(potencia), 9)
    End Sub
End Class
