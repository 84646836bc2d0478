<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCalcula = New System.Windows.Forms.Button
        Me.cmbTipoTransfo = New System.Windows.Forms.ComboBox
        Me.cmbFases = New System.Windows.Forms.ComboBox
        Me.txtPrecio = New System.Windows.Forms.TextBox
        Me.lblPrecioFob = New System.Windows.Forms.Label
        Me.lblFases = New System.Windows.Forms.Label
        Me.lblTipoTranfo = New System.Windows.Forms.Label
        Me.lblCTBC = New System.Windows.Forms.Label
        Me.cmbCTBC = New System.Windows.Forms.ComboBox
        Me.lblTensPrim = New System.Windows.Forms.Label
        Me.txtTensPrim = New System.Windows.Forms.TextBox
        Me.txtTensSec = New System.Windows.Forms.TextBox
        Me.lblTensSec = New System.Windows.Forms.Label
        Me.txtTensTerc = New System.Windows.Forms.TextBox
        Me.lblTensTerc = New System.Windows.Forms.Label
        Me.txtONANterc = New System.Windows.Forms.TextBox
        Me.lblONANTerc = New System.Windows.Forms.Label
        Me.txtONANsec = New System.Windows.Forms.TextBox
        Me.lblONANSec = New System.Windows.Forms.Label
        Me.txtONANprim = New System.Windows.Forms.TextBox
        Me.lblONANPrim = New System.Windows.Forms.Label
        Me.lblTipoRefrig = New System.Windows.Forms.Label
        Me.cmbTipoRefrig = New System.Windows.Forms.ComboBox
        Me.txtTensNeutPrim = New System.Windows.Forms.TextBox
        Me.lblTensNeutPrim = New System.Windows.Forms.Label
        Me.txtTensNeutSec = New System.Windows.Forms.TextBox
        Me.lblTensNeutSec = New System.Windows.Forms.Label
        Me.txtTensNeutTerc = New System.Windows.Forms.TextBox
        Me.lblTensNeutTerc = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.picLORRALOR = New System.Windows.Forms.PictureBox
        Me.lblActualizacion = New System.Windows.Forms.Label
        Me.lblAyuda = New System.Windows.Forms.Label
        CType(Me.picLORRALOR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCalcula
        '
        Me.btnCalcula.Location = New System.Drawing.Point(12, 362)
        Me.btnCalcula.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalcula.Name = "btnCalcula"
        Me.btnCalcula.Size = New System.Drawing.Size(283, 24)
        Me.btnCalcula.TabIndex = 13
        Me.btnCalcula.Text = "&Calcular"
        Me.btnCalcula.UseVisualStyleBackColor = True
        '
        'cmbTipoTransfo
        '
        Me.cmbTipoTransfo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoTransfo.FormattingEnabled = True
        Me.cmbTipoTransfo.Items.AddRange(New Object() {"Transformador", "Autotransformador", "Reactor"})
        Me.cmbTipoTransfo.Location = New System.Drawing.Point(159, 13)
        Me.cmbTipoTransfo.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbTipoTransfo.Name = "cmbTipoTransfo"
        Me.cmbTipoTransfo.Size = New System.Drawing.Size(135, 21)
        Me.cmbTipoTransfo.TabIndex = 0
        '
        'cmbFases
        '
        Me.cmbFases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFases.FormattingEnabled = True
        Me.cmbFases.Items.AddRange(New Object() {"1", "3"})
        Me.cmbFases.Location = New System.Drawing.Point(159, 37)
        Me.cmbFases.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbFases.Name = "cmbFases"
        Me.cmbFases.Size = New System.Drawing.Size(135, 21)
        Me.cmbFases.TabIndex = 1
        '
        'txtPrecio
        '
        Me.txtPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio.Location = New System.Drawing.Point(159, 393)
        Me.txtPrecio.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.ReadOnly = True
        Me.txtPrecio.Size = New System.Drawing.Size(99, 19)
        Me.txtPrecio.TabIndex = 19
        Me.txtPrecio.TabStop = False
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPrecioFob
        '
        Me.lblPrecioFob.AutoSize = True
        Me.lblPrecioFob.BackColor = System.Drawing.Color.Transparent
        Me.lblPrecioFob.Location = New System.Drawing.Point(10, 393)
        Me.lblPrecioFob.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPrecioFob.Name = "lblPrecioFob"
        Me.lblPrecioFob.Size = New System.Drawing.Size(109, 26)
        Me.lblPrecioFob.TabIndex = 20
        Me.lblPrecioFob.Text = "Precio Puerto Chileno" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " (nacionalizado)"
        '
        'lblFases
        '
        Me.lblFases.AutoSize = True
        Me.lblFases.BackColor = System.Drawing.Color.Transparent
        Me.lblFases.Location = New System.Drawing.Point(10, 43)
        Me.lblFases.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFases.Name = "lblFases"
        Me.lblFases.Size = New System.Drawing.Size(35, 13)
        Me.lblFases.TabIndex = 5
        Me.lblFases.Text = "Fases"
        '
        'lblTipoTranfo
        '
        Me.lblTipoTranfo.AutoSize = True
        Me.lblTipoTranfo.BackColor = System.Drawing.Color.Transparent
        Me.lblTipoTranfo.Location = New System.Drawing.Point(10, 19)
        Me.lblTipoTranfo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTipoTranfo.Name = "lblTipoTranfo"
        Me.lblTipoTranfo.Size = New System.Drawing.Size(99, 13)
        Me.lblTipoTranfo.TabIndex = 6
        Me.lblTipoTranfo.Text = "Tipo Transformador"
        '
        'lblCTBC
        '
        Me.lblCTBC.AutoSize = True
        Me.lblCTBC.BackColor = System.Drawing.Color.Transparent
        Me.lblCTBC.Location = New System.Drawing.Point(10, 67)
        Me.lblCTBC.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCTBC.Name = "lblCTBC"
        Me.lblCTBC.Size = New System.Drawing.Size(35, 13)
        Me.lblCTBC.TabIndex = 8
        Me.lblCTBC.Text = "CTBC"
        '
        'cmbCTBC
        '
        Me.cmbCTBC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTBC.FormattingEnabled = True
        Me.cmbCTBC.Items.AddRange(New Object() {"SI", "NO"})
        Me.cmbCTBC.Location = New System.Drawing.Point(159, 62)
        Me.cmbCTBC.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbCTBC.Name = "cmbCTBC"
        Me.cmbCTBC.Size = New System.Drawing.Size(135, 21)
        Me.cmbCTBC.TabIndex = 2
        '
        'lblTensPrim
        '
        Me.lblTensPrim.AutoSize = True
        Me.lblTensPrim.BackColor = System.Drawing.Color.Transparent
        Me.lblTensPrim.Location = New System.Drawing.Point(10, 98)
        Me.lblTensPrim.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTensPrim.Name = "lblTensPrim"
        Me.lblTensPrim.Size = New System.Drawing.Size(85, 13)
        Me.lblTensPrim.TabIndex = 9
        Me.lblTensPrim.Text = "Tensión Primaria"
        '
        'txtTensPrim
        '
        Me.txtTensPrim.Location = New System.Drawing.Point(159, 95)
        Me.txtTensPrim.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTensPrim.MaxLength = 6
        Me.txtTensPrim.Name = "txtTensPrim"
        Me.txtTensPrim.Size = New System.Drawing.Size(99, 20)
        Me.txtTensPrim.TabIndex = 3
        '
        'txtTensSec
        '
        Me.txtTensSec.Location = New System.Drawing.Point(159, 150)
        Me.txtTensSec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTensSec.MaxLength = 6
        Me.txtTensSec.Name = "txtTensSec"
        Me.txtTensSec.Size = New System.Drawing.Size(99, 20)
        Me.txtTensSec.TabIndex = 5
        '
        'lblTensSec
        '
        Me.lblTensSec.AutoSize = True
        Me.lblTensSec.BackColor = System.Drawing.Color.Transparent
        Me.lblTensSec.Location = New System.Drawing.Point(10, 150)
        Me.lblTensSec.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTensSec.Name = "lblTensSec"
        Me.lblTensSec.Size = New System.Drawing.Size(102, 13)
        Me.lblTensSec.TabIndex = 11
        Me.lblTensSec.Text = "Tensión Secundaria"
        '
        'txtTensTerc
        '
        Me.txtTensTerc.Location = New System.Drawing.Point(159, 202)
        Me.txtTensTerc.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTensTerc.MaxLength = 6
        Me.txtTensTerc.Name = "txtTensTerc"
        Me.txtTensTerc.Size = New System.Drawing.Size(99, 20)
        Me.txtTensTerc.TabIndex = 7
        '
        'lblTensTerc
        '
        Me.lblTensTerc.AutoSize = True
        Me.lblTensTerc.BackColor = System.Drawing.Color.Transparent
        Me.lblTensTerc.Location = New System.Drawing.Point(10, 202)
        Me.lblTensTerc.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTensTerc.Name = "lblTensTerc"
        Me.lblTensTerc.Size = New System.Drawing.Size(89, 13)
        Me.lblTensTerc.TabIndex = 13
        Me.lblTensTerc.Text = "Tensión Terciaria"
        '
        'txtONANterc
        '
        Me.txtONANterc.Location = New System.Drawing.Point(159, 302)
        Me.txtONANterc.Margin = New System.Windows.Forms.Padding(2)
        Me.txtONANterc.MaxLength = 6
        Me.txtONANterc.Name = "txtONANterc"
        Me.txtONANterc.Size = New System.Drawing.Size(99, 20)
        Me.txtONANterc.TabIndex = 11
        '
        'lblONANTerc
        '
        Me.lblONANTerc.AutoSize = True
        Me.lblONANTerc.BackColor = System.Drawing.Color.Transparent
        Me.lblONANTerc.Location = New System.Drawing.Point(10, 305)
        Me.lblONANTerc.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblONANTerc.Name = "lblONANTerc"
        Me.lblONANTerc.Size = New System.Drawing.Size(127, 13)
        Me.lblONANTerc.TabIndex = 19
        Me.lblONANTerc.Text = "Potencia ONAN Terciario"
        '
        'txtONANsec
        '
        Me.txtONANsec.Location = New System.Drawing.Point(159, 280)
        Me.txtONANsec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtONANsec.MaxLength = 6
        Me.txtONANsec.Name = "txtONANsec"
        Me.txtONANsec.Size = New System.Drawing.Size(99, 20)
        Me.txtONANsec.TabIndex = 10
        '
        'lblONANSec
        '
        Me.lblONANSec.AutoSize = True
        Me.lblONANSec.BackColor = System.Drawing.Color.Transparent
        Me.lblONANSec.Location = New System.Drawing.Point(10, 282)
        Me.lblONANSec.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblONANSec.Name = "lblONANSec"
        Me.lblONANSec.Size = New System.Drawing.Size(140, 13)
        Me.lblONANSec.TabIndex = 17
        Me.lblONANSec.Text = "Potencia ONAN Secundario"
        '
        'txtONANprim
        '
        Me.txtONANprim.Location = New System.Drawing.Point(159, 258)
        Me.txtONANprim.Margin = New System.Windows.Forms.Padding(2)
        Me.txtONANprim.MaxLength = 6
        Me.txtONANprim.Name = "txtONANprim"
        Me.txtONANprim.Size = New System.Drawing.Size(99, 20)
        Me.txtONANprim.TabIndex = 9
        '
        'lblONANPrim
        '
        Me.lblONANPrim.AutoSize = True
        Me.lblONANPrim.BackColor = System.Drawing.Color.Transparent
        Me.lblONANPrim.Location = New System.Drawing.Point(10, 258)
        Me.lblONANPrim.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblONANPrim.Name = "lblONANPrim"
        Me.lblONANPrim.Size = New System.Drawing.Size(123, 13)
        Me.lblONANPrim.TabIndex = 15
        Me.lblONANPrim.Text = "Potencia ONAN Primario"
        '
        'lblTipoRefrig
        '
        Me.lblTipoRefrig.AutoSize = True
        Me.lblTipoRefrig.BackColor = System.Drawing.Color.Transparent
        Me.lblTipoRefrig.Location = New System.Drawing.Point(10, 337)
        Me.lblTipoRefrig.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTipoRefrig.Name = "lblTipoRefrig"
        Me.lblTipoRefrig.Size = New System.Drawing.Size(94, 13)
        Me.lblTipoRefrig.TabIndex = 22
        Me.lblTipoRefrig.Text = "Tipo Refrigeración"
        '
        'cmbTipoRefrig
        '
        Me.cmbTipoRefrig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoRefrig.FormattingEnabled = True
        Me.cmbTipoRefrig.Items.AddRange(New Object() {"ONAN", "ONAN/ONAF", "ONAN/ONAF1/ONAF2", "ONAN/0NAF/OFAF", "OFWF"})
        Me.cmbTipoRefrig.Location = New System.Drawing.Point(159, 335)
        Me.cmbTipoRefrig.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbTipoRefrig.Name = "cmbTipoRefrig"
        Me.cmbTipoRefrig.Size = New System.Drawing.Size(135, 21)
        Me.cmbTipoRefrig.TabIndex = 12
        '
        'txtTensNeutPrim
        '
        Me.txtTensNeutPrim.Location = New System.Drawing.Point(159, 117)
        Me.txtTensNeutPrim.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTensNeutPrim.MaxLength = 6
        Me.txtTensNeutPrim.Name = "txtTensNeutPrim"
        Me.txtTensNeutPrim.Size = New System.Drawing.Size(99, 20)
        Me.txtTensNeutPrim.TabIndex = 4
        '
        'lblTensNeutPrim
        '
        Me.lblTensNeutPrim.AutoSize = True
        Me.lblTensNeutPrim.BackColor = System.Drawing.Color.Transparent
        Me.lblTensNeutPrim.Location = New System.Drawing.Point(10, 119)
        Me.lblTensNeutPrim.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTensNeutPrim.Name = "lblTensNeutPrim"
        Me.lblTensNeutPrim.Size = New System.Drawing.Size(120, 13)
        Me.lblTensNeutPrim.TabIndex = 23
        Me.lblTensNeutPrim.Text = "Tensión Neutro Primario"
        '
        'txtTensNeutSec
        '
        Me.txtTensNeutSec.Location = New System.Drawing.Point(159, 172)
        Me.txtTensNeutSec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTensNeutSec.MaxLength = 6
        Me.txtTensNeutSec.Name = "txtTensNeutSec"
        Me.txtTensNeutSec.Size = New System.Drawing.Size(99, 20)
        Me.txtTensNeutSec.TabIndex = 6
        '
        'lblTensNeutSec
        '
        Me.lblTensNeutSec.AutoSize = True
        Me.lblTensNeutSec.BackColor = System.Drawing.Color.Transparent
        Me.lblTensNeutSec.Location = New System.Drawing.Point(10, 175)
        Me.lblTensNeutSec.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTensNeutSec.Name = "lblTensNeutSec"
        Me.lblTensNeutSec.Size = New System.Drawing.Size(137, 13)
        Me.lblTensNeutSec.TabIndex = 25
        Me.lblTensNeutSec.Text = "Tensión Neutro Secundario"
        '
        'txtTensNeutTerc
        '
        Me.txtTensNeutTerc.Location = New System.Drawing.Point(159, 223)
        Me.txtTensNeutTerc.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTensNeutTerc.MaxLength = 6
        Me.txtTensNeutTerc.Name = "txtTensNeutTerc"
        Me.txtTensNeutTerc.Size = New System.Drawing.Size(99, 20)
        Me.txtTensNeutTerc.TabIndex = 8
        '
        'lblTensNeutTerc
        '
        Me.lblTensNeutTerc.AutoSize = True
        Me.lblTensNeutTerc.BackColor = System.Drawing.Color.Transparent
        Me.lblTensNeutTerc.Location = New System.Drawing.Point(10, 226)
        Me.lblTensNeutTerc.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTensNeutTerc.Name = "lblTensNeutTerc"
        Me.lblTensNeutTerc.Size = New System.Drawing.Size(124, 13)
        Me.lblTensNeutTerc.TabIndex = 27
        Me.lblTensNeutTerc.Text = "Tensión Neutro Terciario"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(261, 98)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "kV"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(261, 121)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "kV"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(261, 154)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "kV"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(261, 176)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "kV"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(261, 204)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "kV"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(261, 228)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "kV"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(261, 260)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "MVA"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(261, 284)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "MVA"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(261, 306)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "MVA"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(261, 397)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = "US$"
        '
        'picLORRALOR
        '
        Me.picLORRALOR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLORRALOR.Image = My.Resources.Resources.LORRALOR
        Me.picLORRALOR.Location = New System.Drawing.Point(12, 422)
        Me.picLORRALOR.Margin = New System.Windows.Forms.Padding(2)
        Me.picLORRALOR.Name = "picLORRALOR"
        Me.picLORRALOR.Size = New System.Drawing.Size(148, 48)
        Me.picLORRALOR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLORRALOR.TabIndex = 39
        Me.picLORRALOR.TabStop = False
        '
        'lblActualizacion
        '
        Me.lblActualizacion.AutoSize = True
        Me.lblActualizacion.BackColor = System.Drawing.Color.Transparent
        Me.lblActualizacion.Location = New System.Drawing.Point(165, 456)
        Me.lblActualizacion.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblActualizacion.Name = "lblActualizacion"
        Me.lblActualizacion.Size = New System.Drawing.Size(130, 13)
        Me.lblActualizacion.TabIndex = 40
        Me.lblActualizacion.Text = "Actualizado al 30-06-2013"
        '
        'lblAyuda
        '
        Me.lblAyuda.AutoSize = True
        Me.lblAyuda.BackColor = System.Drawing.Color.Transparent
        Me.lblAyuda.Location = New System.Drawing.Point(167, 422)
        Me.lblAyuda.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAyuda.Name = "lblAyuda"
        Me.lblAyuda.Size = New System.Drawing.Size(55, 13)
        Me.lblAyuda.TabIndex = 41
        Me.lblAyuda.Text = "Ayuda: F1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BackgroundImage = My.Resources.Resources.fondo
        Me.ClientSize = New System.Drawing.Size(311, 479)
        Me.Controls.Add(Me.lblAyuda)
        Me.Controls.Add(Me.lblActualizacion)
        Me.Controls.Add(Me.picLORRALOR)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTensNeutTerc)
        Me.Controls.Add(Me.lblTensNeutTerc)
        Me.Controls.Add(Me.txtTensNeutSec)
        Me.Controls.Add(Me.lblTensNeutSec)
        Me.Controls.Add(Me.txtTensNeutPrim)
        Me.Controls.Add(Me.lblTensNeutPrim)
        Me.Controls.Add(Me.lblTipoRefrig)
        Me.Controls.Add(Me.cmbTipoRefrig)
        Me.Controls.Add(Me.txtONANterc)
        Me.Controls.Add(Me.lblONANTerc)
        Me.Controls.Add(Me.txtONANsec)
        Me.Controls.Add(Me.lblONANSec)
        Me.Controls.Add(Me.txtONANprim)
        Me.Controls.Add(Me.lblONANPrim)
        Me.Controls.Add(Me.txtTensTerc)
        Me.Controls.Add(Me.lblTensTerc)
        Me.Controls.Add(Me.txtTensSec)
        Me.Controls.Add(Me.lblTensSec)
        Me.Controls.Add(Me.txtTensPrim)
        Me.Controls.Add(Me.lblTensPrim)
        Me.Controls.Add(Me.lblCTBC)
        Me.Controls.Add(Me.cmbCTBC)
        Me.Controls.Add(Me.lblTipoTranfo)
        Me.Controls.Add(Me.lblFases)
        Me.Controls.Add(Me.lblPrecioFob)
        Me.Controls.Add(Me.txtPrecio)
        Me.Controls.Add(Me.cmbFases)
        Me.Controls.Add(Me.cmbTipoTransfo)
        Me.Controls.Add(Me.btnCalcula)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cálculo Precio Transformadores v. 3.0"
        CType(Me.picLORRALOR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCalcula As System.Windows.Forms.Button
    Friend WithEvents cmbTipoTransfo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFases As System.Windows.Forms.ComboBox
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents lblPrecioFob As System.Windows.Forms.Label
    Friend WithEvents lblFases As System.Windows.Forms.Label
    Friend WithEvents lblTipoTranfo As System.Windows.Forms.Label
    Friend WithEvents lblCTBC As System.Windows.Forms.Label
    Friend WithEvents cmbCTBC As System.Windows.Forms.ComboBox
    Friend WithEvents lblTensPrim As System.Windows.Forms.Label
    Friend WithEvents txtTensPrim As System.Windows.Forms.TextBox
    Friend WithEvents txtTensSec As System.Windows.Forms.TextBox
    Friend WithEvents lblTensSec As System.Windows.Forms.Label
    Friend WithEvents txtTensTerc As System.Windows.Forms.TextBox
    Friend WithEvents lblTensTerc As System.Windows.Forms.Label
    Friend WithEvents txtONANterc As System.Windows.Forms.TextBox
    Friend WithEvents lblONANTerc As System.Windows.Forms.Label
    Friend WithEvents txtONANsec As System.Windows.Forms.TextBox
    Friend WithEvents lblONANSec As System.Windows.Forms.Label
    Friend WithEvents txtONANprim As System.Windows.Forms.TextBox
    Friend WithEvents lblONANPrim As System.Windows.Forms.Label
    Friend WithEvents lblTipoRefrig As System.Windows.Forms.Label
    Friend WithEvents cmbTipoRefrig As System.Windows.Forms.ComboBox
    Friend WithEvents txtTensNeutPrim As System.Windows.Forms.TextBox
    Friend WithEvents lblTensNeutPrim As System.Windows.Forms.Label
    Friend WithEvents txtTensNeutSec As System.Windows.Forms.TextBox
    Friend WithEvents lblTensNeutSec As System.Windows.Forms.Label
    Friend WithEvents txtTensNeutTerc As System.Windows.Forms.TextBox
    Friend WithEvents lblTensNeutTerc As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents picLORRALOR As System.Windows.Forms.PictureBox
    Friend WithEvents lblActualizacion As System.Windows.Forms.Label
    Friend WithEvents lblAyuda As System.Windows.Forms.Label

End Class
