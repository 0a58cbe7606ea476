' Collects cement chemistry, aggregate choices and hydration parameters for one step of a
' multi-form wizard, and keeps them in the form's fields for the rest of the program to read. Each
' text box or up-down handler copies its control into a field, then calls assignalphabetatau and
' assignsealalphabetatau so the derived parameters follow the inputs. Choosing a cement type
' reloads preset chemistry from frmGeneral: oxide values go into the text boxes or phase values
' into the up-downs, depending on usebogueequations. assignalphabetatauantontorlalorcalcs derives
' alpha, beta, tau, activation energy and hu from these fields and the mixture-proportion form,
' then writes them to their up-downs. Back and Next hide this form and show the neighbouring
' steps.
Imports System.ComponentModel
Imports System.Math

Partial Public Class formmaterialinputs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter is raised each time the form becomes active, so the unit labels follow a unit system
    ''' changed on frmGeneral after load. A unittype of 1 selects the Fahrenheit/BTU labels, and any
    ''' other value selects the Celsius/SI labels.
    ''' </summary>
    Private Sub formmaterialinputs_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        If frmGeneral.unittype = 1 Then
            lblCTEunits.Text = "10^-6/°F"
            lblkunits.Text = "BTU/hr/ft/°F"
            lblCpunits.Text = "BTU/lb/°F"
        Else
            lblCTEunits.Text = "10^-6/°C"
            lblkunits.Text = "W/m/°C"
            lblCpunits.Text = "J/kg/°C"
        End If
    End Sub
    ''' <summary>
    ''' Fills the aggregate lists. The three coarse-aggregate boxes get the same four rock types and
    ''' the two fine-aggregate boxes get the same four sands, so boxes within a group offer
    ''' identical choices in identical order.
    ''' </summary>
    Private Sub frmmaterialinputs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cbocoarseaggtype.Items.Add("Limestone")
        cbocoarseaggtype.Items.Add("Siliceous River Gravel")
        cbocoarseaggtype.Items.Add("Granite")
        cbocoarseaggtype.Items.Add("Dolomite")

        cbosecondcoarseagg.Items.Add("Limestone")
        cbosecondcoarseagg.Items.Add("Siliceous River Gravel")
        cbosecondcoarseagg.Items.Add("Granite")
        cbosecondcoarseagg.Items.Add("Dolomite")

        cbothirdcoarseagg.Items.Add("Limestone")
        cbothirdcoarseagg.Items.Add("Siliceous River Gravel")
        cbothirdcoarseagg.Items.Add("Granite")
        cbothirdcoarseagg.Items.Add("Dolomite")

        cbofineaggtype.Items.Add("Siliceous River Sand")
        cbofineaggtype.Items.Add("Limestone Sand")
        cbofineaggtype.Items.Add("Granite Sand")
        cbofineaggtype.Items.Add("Dolomitic Sand")

        cbosecondfineagg.Items.Add("Siliceous River Sand")
        cbosecondfineagg.Items.Add("Limestone Sand")
        cbosecondfineagg.Items.Add("Granite Sand")
        cbosecondfineagg.Items.Add("Dolomitic Sand")
        lblSO3.Text = "SO"
    End Sub
    ''' <summary>
    ''' When frmGeneral.programclose is True, the close is cancelled and the default instance is
    ''' hidden, so the form and its field values survive for a later Show. Otherwise the close
    ''' proceeds normally.
    ''' </summary>
    Private Sub frmmaterialinputs_closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If frmGeneral.programclose Then
            e.Cancel = True
            frmmaterialinputs.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Navigation hides the default instance frmmaterialinputs rather than Me. The two are the same
    ''' object only when this form was opened through that default instance.
    ''' </summary>
    Private Sub cmdback_Click(sender As Object, e As EventArgs) Handles cmdback.Click
        frmmaterialinputs.Hide()
        frmmixtureproportioninputs.Show()
    End Sub
    ''' <summary>
    ''' Moves forward in the wizard: this form is only hidden, so its fields stay intact while the
    ''' mechanical-properties form is shown.
    ''' </summary>
    Private Sub cmdnext_Click(sender As Object, e As EventArgs) Handles cmdnext.Click
        frmmaterialinputs.Hide()
        frmmechanicalproperties.Show()
    End Sub
    ''' <summary>
    ''' The ten oxide text-box handlers share one pattern. If frmGeneral.checktext returns True for
    ''' the text, the field becomes 0; otherwise the text is converted to the field's type by
    ''' implicit conversion. Both parameter routines then run on every text change, including the
    ''' changes raised when assignBoguecementchemistry writes the boxes.
    ''' </summary>
    Private Sub txtC3S_TextChanged(sender As Object, e As EventArgs) Handles txtC3S.TextChanged
        If frmGeneral.checktext(txtC3S.Text) Then C3S = 0 Else C3S = txtC3S.Text
        assignalphabetatau()
        assignsealalphabetatau()
    End Sub
    Private Sub txtC2S_TextChanged(sender As Object, e As EventArgs) Handles txtC2S.TextChanged
        If frmGeneral.checktext(txtC2S.Text) Then C2S = 0 Else C2S = txtC2S.Text
        assignalphabetatau()
        assignsealalphabetatau()

    End Sub
    Private Sub txtC3A_TextChanged(sender As Object, e As EventArgs) Handles txtC3A.TextChanged
        If frmGeneral.checktext(txtC3A.Text) Then C3A = 0 Else C3A = txtC3A.Text
        assignalphabetatau()
        assignsealalphabetatau()

    End Sub
    Private Sub txtC4AF_TextChanged(sender As Object, e As EventArgs) Handles txtC4AF.TextChanged
        If frmGeneral.checktext(txtC4AF.Text) Then C4AF = 0 Else C4AF = txtC4AF.Text
        assignalphabetatau()
        assignsealalphabetatau()
    End Sub
    Private Sub txtCaO_TextChanged(sender As Object, e As EventArgs) Handles txtCaO.TextChanged
        If frmGeneral.checktext(txtCaO.Text) Then freeCaO = 0 Else freeCaO = txtCaO.Text
        assignalphabetatau()
        assignsealalphabetatau()

    End Sub
    Private Sub txtSO3_TextChanged(sender As Object, e As EventArgs) Handles txtSO3.TextChanged
        If frmGeneral.checktext(txtSO3.Text) Then SO3 = 0 Else SO3 = txtSO3.Text
        assignalphabetatau()
        assignsealalphabetatau()
    End Sub
    Private Sub txtMgO_TextChanged(sender As Object, e As EventArgs) Handles txtMgO.TextChanged
        If frmGeneral.checktext(txtMgO.Text) Then MgO = 0 Else MgO = txtMgO.Text
        assignalphabetatau()
        assignsealalphabetatau()
    End Sub
    Private Sub txtblaine_TextChanged(sender As Object, e As EventArgs) Handles txtblaine.TextChanged
        If frmGeneral.checktext(txtblaine.Text) Then blaine = 0 Else blaine = txtblaine.Text
        assignalphabetatau()
        assignsealalphabetatau()
    End Sub
    Private Sub txtNa2O_TextChanged(sender As Object, e As EventArgs) Handles txtNa2O.TextChanged
        If frmGeneral.checktext(txtNa2O.Text) Then Na2O = 0 Else Na2O = txtNa2O.Text
        assignalphabetatau()
        assignsealalphabetatau()

    End Sub
    Private Sub txtK2O_TextChanged(sender As Object, e As EventArgs) Handles txtK2O.TextChanged
        If frmGeneral.checktext(txtK2O.Text) Then K2O = 0 Else K2O = txtK2O.Text
        assignalphabetatau()
        assignsealalphabetatau()

    End Sub
    ''' <summary>
    ''' The ten phase up-down handlers store the new value but recompute only while
    ''' frmGeneral.changeunits is True. When it is False, assignRietveldcementchemistry sets all ten
    ''' controls without a recomputation after each one, then makes the two calls itself once at the
    ''' end.
    ''' </summary>
    Private Sub nudalite_ValueChanged(sender As Object, e As EventArgs) Handles nudalite.ValueChanged
        alite = (nudalite.Value)
        If frmGeneral.changeunits Then
            assignalphabetatau()
            assignsealalphabetatau()
        End If
    End Sub
    Private Sub nudbelite_ValueChanged(sender As Object, e As EventArgs) Handles nudbelite.ValueChanged
        belite = (nudbelite.Value)
        If frmGeneral.changeunits Then
            assignalphabetatau()
            assignsealalphabetatau()
        End If
    End Sub
    Private Sub nudaluminate_ValueChanged(sender As Object, e As EventArgs) Handles nudaluminate.ValueChanged
        aluminate = (nudaluminate.Value)
        If frmGeneral.changeunits Then
            assignalphabetatau()
            assignsealalphabetatau()
        End If
    End Sub
    Private Sub nudferrite_ValueChanged(sender As Object, e As EventArgs) Handles nudferrite.ValueChanged
        ferrite = (nudferrite.Value)
        If frmGeneral.changeunits Then
            assignalphabetatau()
            assignsealalphabetatau()
        End If
    End Sub
    Private Sub nudtotalgypsum_ValueChanged(sender As Object, e As EventArgs) Handles nudgypsum.ValueChanged
        gypsum = (nudgypsum.Value)
        If frmGeneral.changeunits Then
            assignalphabetatau()
            assignsealalphabetatau()
        End If
    End Sub
    Private Sub nudBassanite_ValueChanged(sender As Object, e As EventArgs) Handles nudBassanite.ValueChanged
        bassanite = (nudBassanite.Value)
        If frmGeneral.changeunits Then
            assignalphabetatau()
            assignsealalphabetatau()
        End If
    End Sub
    Private Sub nudAnhydrite_ValueChanged(sender As Object, e As EventArgs) Handles nudAnhydrite.ValueChanged
        anhydrite = (nudAnhydrite.Value)
        If frmGeneral.changeunits Then
            assignalphabetatau()
            assignsealalphabetatau()
        End If
    End Sub
    Private Sub nudpericlase_ValueChanged(sender As Object, e As EventArgs) Handles nudpericlase.ValueChanged
        periclase = (nudpericlase.Value)
        If frmGeneral.changeunits Then
            assignalphabetatau()
            assignsealalphabetatau()
        End If
    End Sub
    Private Sub nudarcanite_ValueChanged(sender As Object, e As EventArgs) Handles nudarcanite.ValueChanged
        arcanite = (nudarcanite.Value)
        If frmGeneral.changeunits Then
            assignalphabetatau()
            assignsealalphabetatau()
        End If
    End Sub
    Private Sub nudcalcite_ValueChanged(sender As Object, e As EventArgs) Handles nudcalcite.ValueChanged
        calcite = (nudcalcite.Value)
        If frmGeneral.changeunits Then
            assignalphabetatau()
            assignsealalphabetatau()
        End If
    End Sub
    ''' <summary>
    ''' Maps the combo text to a numeric code: Type I/II is 0, Type V is 5, and no text maps to 4.
    ''' Text matching none of the five cases leaves cementtype at its previous value, yet the
    ''' presets are still reloaded for that code.
    ''' </summary>
    Private Sub cbocementtype_TextChanged(sender As Object, e As EventArgs) Handles cbocementtype.TextChanged
        Select Case cbocementtype.Text
            Case "Type I/II"
                cementtype = 0
            Case "Type I"
                cementtype = 1
            Case "Type II"
                cementtype = 2
            Case "Type III"
                cementtype = 3
            Case "Type V"
                cementtype = 5
        End Select
        ' usebogueequations decides which preset set is loaded. Only that set's fields and
        ' controls change; the other set keeps its last values.
        If usebogueequations Then
            assignBoguecementchemistry(cementtype)
        Else assignRietveldcementchemistry(cementtype)
        End If
    End Sub
    ''' <summary>
    ''' Copies the oxide percentages, Blaine value and alkalis for the given type code from
    ''' frmGeneral's defaults into the fields, recomputes the parameters, then writes the fields to
    ''' the text boxes. A code outside 0, 1, 2, 3 and 5 skips the Select, so the current fields are
    ''' written back unchanged. Writing a box raises its TextChanged handler whenever the text
    ''' differs, which converts the text back into the field and recomputes again.
    ''' </summary>
    Public Sub assignBoguecementchemistry(cementtype As Integer)
        Select Case cementtype
            Case 0
                C3S = frmGeneral.deffrmmaterialinputsnudtypeI_IIc3sText
                C2S = frmGeneral.deffrmmaterialinputsnudtypeI_IIc2sText
                C3A = frmGeneral.deffrmmaterialinputsnudtypeI_IIc3aText
                C4AF = frmGeneral.deffrmmaterialinputsnudtypeI_IIc4afText
                freeCaO = frmGeneral.deffrmmaterialinputsnudtypeI_IIfreecaoText
                SO3 = frmGeneral.deffrmmaterialinputsnudtypeI_IIso3Text
                MgO = frmGeneral.deffrmmaterialinputsnudtypeI_IImgoText
                blaine = frmGeneral.deffrmmaterialinputsnudtypeI_IIblaineText
                Na2O = frmGeneral.deffrmmaterialinputsnudtypeI_IINa2OText
                K2O = frmGeneral.deffrmmaterialinputsnudtypeI_IIK2OText
            Case 1
                C3S = frmGeneral.deffrmmaterialinputsnudtypeIc3sText
                C2S = frmGeneral.deffrmmaterialinputsnudtypeIc2sText
                C3A = frmGeneral.deffrmmaterialinputsnudtypeIc3aText
                C4AF = frmGeneral.deffrmmaterialinputsnudtypeIc4afText
                freeCaO = frmGeneral.deffrmmaterialinputsnudtypeIfreecaoText
                SO3 = frmGeneral.deffrmmaterialinputsnudtypeIso3Text
                MgO = frmGeneral.deffrmmaterialinputsnudtypeImgoText
                blaine = frmGeneral.deffrmmaterialinputsnudtypeIblaineText
                Na2O = frmGeneral.deffrmmaterialinputsnudtypeINa2OText
                K2O = frmGeneral.deffrmmaterialinputsnudtypeIK2OText
            Case 2
                C3S = frmGeneral.deffrmmaterialinputsnudtypeIIc3sText
                C2S = frmGeneral.deffrmmaterialinputsnudtypeIIc2sText
                C3A = frmGeneral.deffrmmaterialinputsnudtypeIIc3aText
                C4AF = frmGeneral.deffrmmaterialinputsnudtypeIIc4afText
                freeCaO = frmGeneral.deffrmmaterialinputsnudtypeIIfreecaoText
                SO3 = frmGeneral.deffrmmaterialinputsnudtypeIIso3Text
                MgO = frmGeneral.deffrmmaterialinputsnudtypeIImgoText
                blaine = frmGeneral.deffrmmaterialinputsnudtypeIIblaineText
                Na2O = frmGeneral.deffrmmaterialinputsnudtypeIINa2OText
                K2O = frmGeneral.deffrmmaterialinputsnudtypeIIK2OText
            Case 3
                C3S = frmGeneral.deffrmmaterialinputsnudtypeIIIc3sText
                C2S = frmGeneral.deffrmmaterialinputsnudtypeIIIc2sText
                C3A = frmGeneral.deffrmmaterialinputsnudtypeIIIc3aText
                C4AF = frmGeneral.deffrmmaterialinputsnudtypeIIIc4afText
                freeCaO = frmGeneral.deffrmmaterialinputsnudtypeIIIfreecaoText
                SO3 = frmGeneral.deffrmmaterialinputsnudtypeIIIso3Text
                MgO = frmGeneral.deffrmmaterialinputsnudtypeIIImgoText
                blaine = frmGeneral.deffrmmaterialinputsnudtypeIIIblaineText
                Na2O = frmGeneral.deffrmmaterialinputsnudtypeIIINa2OText
                K2O = frmGeneral.deffrmmaterialinputsnudtypeIIIK2OText
            Case 5
                C3S = frmGeneral.deffrmmaterialinputsnudtypeVc3sText
                C2S = frmGeneral.deffrmmaterialinputsnudtypeVc2sText
                C3A = frmGeneral.deffrmmaterialinputsnudtypeVc3aText
                C4AF = frmGeneral.deffrmmaterialinputsnudtypeVc4afText
                freeCaO = frmGeneral.deffrmmaterialinputsnudtypeVfreecaoText
                SO3 = frmGeneral.deffrmmaterialinputsnudtypeVso3Text
                MgO = frmGeneral.deffrmmaterialinputsnudtypeVmgoText
                blaine = frmGeneral.deffrmmaterialinputsnudtypeVblaineText
                Na2O = frmGeneral.deffrmmaterialinputsnudtypeVNa2OText
                K2O = frmGeneral.deffrmmaterialinputsnudtypeVK2OText
        End Select
        assignalphabetatau()
        assignsealalphabetatau()
        txtC3S.Text = C3S
        txtC2S.Text = C2S
        txtC3A.Text = C3A
        txtC4AF.Text = C4AF
        txtCaO.Text = freeCaO
        txtSO3.Text = SO3
        txtMgO.Text = MgO
        txtblaine.Text = blaine
        txtNa2O.Text = Na2O
        txtK2O.Text = K2O
    End Sub
    ''' <summary>
    ''' Loads the phase presets, calcite and Blaine value for the given code in the same way. Here
    ''' the controls are written before the final recomputation, so the two closing calls see every
    ''' up-down and the Blaine box already holding the new preset. The up-down writes raise
    ''' ValueChanged handlers whose recompute is gated by frmGeneral.changeunits, while the Blaine
    ''' box's TextChanged recomputes unconditionally.
    ''' </summary>
    Public Sub assignRietveldcementchemistry(cementtype As Integer)
        Select Case cementtype
            Case 0
                alite = frmGeneral.deffrmmaterialinputsnudtypeI_IIaliteText
                belite = frmGeneral.deffrmmaterialinputsnudtypeI_IIbeliteText
                aluminate = frmGeneral.deffrmmaterialinputsnudtypeI_IIaluminateText
                ferrite = frmGeneral.deffrmmaterialinputsnudtypeI_IIferriteText
                gypsum = frmGeneral.deffrmmaterialinputsnudtypeI_IIgypsumText
                bassanite = frmGeneral.deffrmmaterialinputsnudtypeI_IIbassaniteText
                anhydrite = frmGeneral.deffrmmaterialinputsnudtypeI_IIanhydriteText
                periclase = frmGeneral.deffrmmaterialinputsnudtypeI_IIpericlaseText
                arcanite = frmGeneral.deffrmmaterialinputsnudtypeI_IIarcaniteText
                blaine = frmGeneral.deffrmmaterialinputsnudtypeI_IIblaineText
                calcite = frmGeneral.deffrmmaterialinputsnudtypeI_IIcalciteText
            Case 1
                alite = frmGeneral.deffrmmaterialinputsnudtypeIaliteText
                belite = frmGeneral.deffrmmaterialinputsnudtypeIbeliteText
                aluminate = frmGeneral.deffrmmaterialinputsnudtypeIaluminateText
                ferrite = frmGeneral.deffrmmaterialinputsnudtypeIferriteText
                gypsum = frmGeneral.deffrmmaterialinputsnudtypeIgypsumText
                bassanite = frmGeneral.deffrmmaterialinputsnudtypeIbassaniteText
                anhydrite = frmGeneral.deffrmmaterialinputsnudtypeIanhydriteText
                periclase = frmGeneral.deffrmmaterialinputsnudtypeIpericlaseText
                arcanite = frmGeneral.deffrmmaterialinputsnudtypeIarcaniteText
                blaine = frmGeneral.deffrmmaterialinputsnudtypeIblaineText
                calcite = frmGeneral.deffrmmaterialinputsnudtypeIcalciteText
            Case 2
                alite = frmGeneral.deffrmmaterialinputsnudtypeIIaliteText
                belite = frmGeneral.deffrmmaterialinputsnudtypeIIbeliteText
                aluminate = frmGeneral.deffrmmaterialinputsnudtypeIIaluminateText
                ferrite = frmGeneral.deffrmmaterialinputsnudtypeIIferriteText
                gypsum = frmGeneral.deffrmmaterialinputsnudtypeIIgypsumText
                bassanite = frmGeneral.deffrmmaterialinputsnudtypeIIbassaniteText
                anhydrite = frmGeneral.deffrmmaterialinputsnudtypeIIanhydriteText
                periclase = frmGeneral.deffrmmaterialinputsnudtypeIIpericlaseText
                arcanite = frmGeneral.deffrmmaterialinputsnudtypeIIarcaniteText
                blaine = frmGeneral.deffrmmaterialinputsnudtypeIIblaineText
                calcite = frmGeneral.deffrmmaterialinputsnudtypeIIcalciteText
            Case 3
                alite = frmGeneral.deffrmmaterialinputsnudtypeIIIaliteText
                belite = frmGeneral.deffrmmaterialinputsnudtypeIIIbeliteText
                aluminate = frmGeneral.deffrmmaterialinputsnudtypeIIIaluminateText
                ferrite = frmGeneral.deffrmmaterialinputsnudtypeIIIferriteText
                gypsum = frmGeneral.deffrmmaterialinputsnudtypeIIIgypsumText
                bassanite = frmGeneral.deffrmmaterialinputsnudtypeIIIbassaniteText
                anhydrite = frmGeneral.deffrmmaterialinputsnudtypeIIIanhydriteText
                periclase = frmGeneral.deffrmmaterialinputsnudtypeIIIpericlaseText
                arcanite = frmGeneral.deffrmmaterialinputsnudtypeIIIarcaniteText
                blaine = frmGeneral.deffrmmaterialinputsnudtypeIIIblaineText
                calcite = frmGeneral.deffrmmaterialinputsnudtypeIIIcalciteText
            Case 5
                alite = frmGeneral.deffrmmaterialinputsnudtypeValiteText
                belite = frmGeneral.deffrmmaterialinputsnudtypeVbeliteText
                aluminate = frmGeneral.deffrmmaterialinputsnudtypeValuminateText
                ferrite = frmGeneral.deffrmmaterialinputsnudtypeVferriteText
                gypsum = frmGeneral.deffrmmaterialinputsnudtypeVgypsumText
                bassanite = frmGeneral.deffrmmaterialinputsnudtypeVbassaniteText
                anhydrite = frmGeneral.deffrmmaterialinputsnudtypeVanhydriteText
                periclase = frmGeneral.deffrmmaterialinputsnudtypeVpericlaseText
                arcanite = frmGeneral.deffrmmaterialinputsnudtypeVarcaniteText
                blaine = frmGeneral.deffrmmaterialinputsnudtypeVblaineText
                calcite = frmGeneral.deffrmmaterialinputsnudtypeVcalciteText
        End Select
        ' NumericUpDown.Value raises ArgumentOutOfRangeException for a value outside the control's
        ' Minimum and Maximum, so each preset must fall inside its up-down's range.
        nudalite.Value = alite
        nudbelite.Value = belite
        nudaluminate.Value = aluminate
        nudferrite.Value = ferrite
        nudgypsum.Value = gypsum
        nudBassanite.Value = bassanite
        nudAnhydrite.Value = anhydrite
        nudpericlase.Value = periclase
        nudarcanite.Value = arcanite
        nudcalcite.Value = calcite
        txtblaine.Text = blaine
        assignalphabetatau()
        assignsealalphabetatau()
    End Sub
    ''' <summary>
    ''' Checking the box unlocks every chemistry input of both the oxide and phase sets. Unchecking
    ''' locks them again and reloads the presets of the current cementtype, which discards manual
    ''' entries in whichever set usebogueequations selects.
    ''' </summary>
    Private Sub cbomanualcement_CheckedChanged(sender As Object, e As EventArgs) Handles cbomanualcement.CheckedChanged
        If cbomanualcement.Checked Then
            txtC3S.Enabled = True
            txtC2S.Enabled = True
            txtC3A.Enabled = True
            txtC4AF.Enabled = True
            txtCaO.Enabled = True
            txtSO3.Enabled = True
            txtMgO.Enabled = True
            txtblaine.Enabled = True
            txtNa2O.Enabled = True
            txtK2O.Enabled = True
            nudalite.Enabled = True
            nudbelite.Enabled = True
            nudaluminate.Enabled = True
            nudferrite.Enabled = True
            nudgypsum.Enabled = True
            nudBassanite.Enabled = True
            nudAnhydrite.Enabled = True
            nudpericlase.Enabled = True
            nudarcanite.Enabled = True
            nudcalcite.Enabled = True
        Else
            txtC3S.Enabled = False
            txtC2S.Enabled = False
            txtC3A.Enabled = False
            txtC4AF.Enabled = False
            txtCaO.Enabled = False
            txtSO3.Enabled = False
            txtMgO.Enabled = False
            txtblaine.Enabled = False
            txtNa2O.Enabled = False
            txtK2O.Enabled = False
            nudalite.Enabled = False
            nudbelite.Enabled = False
            nudaluminate.Enabled = False
            nudferrite.Enabled = False
            nudgypsum.Enabled = False
            nudBassanite.Enabled = False
            nudAnhydrite.Enabled = False
            nudpericlase.Enabled = False
            nudarcanite.Enabled = False
            nudcalcite.Enabled = False

            If usebogueequations Then
                assignBoguecementchemistry(cementtype)
            Else assignRietveldcementchemistry(cementtype)
            End If
        End If
    End Sub
    ''' <summary>
    ''' These five handlers store a hydration parameter entered by the user and recompute. They also
    ''' fire when assignalphabetatauantontorlalorcalcs writes computed values into the same
    ''' up-downs, which stores each value a second time.
    ''' </summary>
    Private Sub nudactivationenergy_ValueChanged(sender As Object, e As EventArgs) Handles nudactivationenergy.ValueChanged
        actenergy = nudactivationenergy.Value
        assignalphabetatau()
    End Sub
    Private Sub nudtau_ValueChanged(sender As Object, e As EventArgs) Handles nudtau.ValueChanged
        tau = nudtau.Value
        assignalphabetatau()
    End Sub
    Private Sub nudbeta_ValueChanged(sender As Object, e As EventArgs) Handles nudbeta.ValueChanged
        beta = nudbeta.Value
        assignalphabetatau()
    End Sub
    Private Sub nudalpha_ValueChanged(sender As Object, e As EventArgs) Handles nudalpha.ValueChanged
        alpha = nudalpha.Value
        assignalphabetatau()
    End Sub
    Private Sub nudhu_ValueChanged(sender As Object, e As EventArgs) Handles nudHu.ValueChanged
        hu = nudHu.Value
        assignalphabetatau()
    End Sub
    ''' <summary>
    ''' The four slag-named handlers read the up-downs named seal and refresh only
    ''' assignsealalphabetatau, leaving the cement parameters untouched.
    ''' </summary>
    Private Sub nudslagtau_ValueChanged(sender As Object, e As EventArgs) Handles nudsealtau.ValueChanged
        slagtau = nudsealtau.Value
        assignsealalphabetatau()
    End Sub
    Private Sub nudslagbeta_ValueChanged(sender As Object, e As EventArgs) Handles nudsealbeta.ValueChanged
        slagbeta = nudsealbeta.Value
        assignsealalphabetatau()
    End Sub
    Private Sub nudslagalphau_ValueChanged(sender As Object, e As EventArgs) Handles nudsealalphau.ValueChanged
        slagalpha = nudsealalphau.Value
        assignsealalphabetatau()
    End Sub
    Private Sub nudslaghu_ValueChanged(sender As Object, e As EventArgs) Handles nudsealHu.ValueChanged
        slaghu = nudsealHu.Value
        assignsealalphabetatau()
    End Sub
    ''' <summary>
    ''' Derives the cement hydration parameters from the mixture proportions on
    ''' frmmixtureproportioninputs and this form's oxide fields. When cbomanualhydration is checked,
    ''' nothing changes and the user's values stand. Every mixture amount enters only as a share of
    ''' total binder, so the results depend on proportions, not absolute contents. Each result is
    ''' forced to zero when it is not positive, then written to its up-down.
    ''' </summary>
    Public Sub assignalphabetatauantontorlalorcalcs()
        If cbomanualhydration.Checked = False Then
            Dim b, c, d, e, g, h, i, cfactor, ffactor, slagfactor, silicafumefactor, cc, wc, wt As Double

            ' A class C or class F CaO value counts only while its checkbox on the mixture form is
            ' checked. Otherwise it is zero, which switches off that ash's CaO terms in tau and hu
            ' and gives its activation-energy reduction term full strength.
            classfcao = frmmixtureproportioninputs.classfCaO
            If Not frmmixtureproportioninputs.cboclassf.Checked Then classfcao = 0
            classccao = frmmixtureproportioninputs.classcCaO
            If Not frmmixtureproportioninputs.cboclassc.Checked Then classccao = 0
            ' Each binder amount is zero when its content is zero. Otherwise it is scaled by
            ' 0.5932764 when unittype is 1, or used as is for any other unit type. Because all
            ' five amounts in total get the same scale, the factor cancels in every ratio to total
            ' used below.
            If frmmixtureproportioninputs.classccontent = 0 Then
                cfactor = 0
            Else
                If frmGeneral.unittype = 1 Then
                    cfactor = frmmixtureproportioninputs.classccontent * 0.5932764#
                Else
                    cfactor = frmmixtureproportioninputs.classccontent
                End If
            End If
            If frmmixtureproportioninputs.classfcontent = 0 Then
                ffactor = 0
            Else
                If frmGeneral.unittype = 1 Then
                    ffactor = frmmixtureproportioninputs.classfcontent * 0.5932764#
                Else
                    ffactor = frmmixtureproportioninputs.classfcontent
                End If
            End If
            If frmmixtureproportioninputs.slagcontent = 0 Then
                slagfactor = 0
            Else
                If frmGeneral.unittype = 1 Then
                    slagfactor = frmmixtureproportioninputs.slagcontent * 0.5932764#
                Else
                    slagfactor = frmmixtureproportioninputs.slagcontent
                End If
            End If
            If frmmixtureproportioninputs.silicafumecontent = 0 Then
                silicafumefactor = 0
            Else
                If frmGeneral.unittype = 1 Then
                    silicafumefactor = frmmixtureproportioninputs.silicafumecontent * 0.5932764#
                Else
                    silicafumefactor = frmmixtureproportioninputs.silicafumecontent
                End If
            End If
            ' Cement content gets the same conversion as the supplementary materials, so cc/total
            ' stays a true share of the binder.
            If frmGeneral.unittype = 1 Then
                cc = frmmixtureproportioninputs.cementcontent * 0.5932764#
            Else
                cc = frmmixtureproportioninputs.cementcontent
            End If
            If frmGeneral.unittype = 1 Then
                wc = frmmixtureproportioninputs.watercontent * 0.5932764#
            Else
                wc = frmmixtureproportioninputs.watercontent
            End If
            Dim total, reductionfactor, rh As Double
            ' Oxide percentages become fractions, so 55 percent C3S gives b = 0.55. They are read
            ' through the default instance frmmaterialinputs, not Me.
            b = frmmaterialinputs.C3S / 100#
            c = frmmaterialinputs.C2S / 100#
            d = frmmaterialinputs.C3A / 100#
            e = frmmaterialinputs.C4AF / 100#
            g = frmmaterialinputs.SO3 / 100#
            h = frmmaterialinputs.freeCaO / 100#
            i = frmmaterialinputs.MgO / 100#
            ' total is the sum of all binder amounts. When it is zero, every share below is 0/0,
            ' which gives NaN, and the not-positive tests below turn each NaN result into zero.
            total = slagfactor + cfactor + ffactor + silicafumefactor + cc
            wt = frmmixtureproportioninputs.watertocementitious
            ' Alpha rises with the water-to-binder ratio and with the fly ash and slag shares.
            ' Example: wt = 0.45 with cement only gives 1.031 × 0.45 / 0.644 ≈ 0.720. Replacing 20
            ' percent of the binder with class F ash adds 0.5 × 0.2 = 0.10, giving ≈ 0.820.
            alpha = 1.031 * wt / (0.194 + wt) + 0.5 * ffactor / total + 0.5 * cfactor / total + 0.3 * slagfactor / total

            ' The empty Then branch keeps positive values; zero, negative and NaN results become
            ' 0.
            If alpha > 0 Then
            Else
                alpha = 0
            End If
            ' Writing each result to its up-down raises the matching ValueChanged handler when the
            ' value differs. That handler stores the value back into the same field and calls
            ' assignalphabetatau.
            nudalpha.Value = alpha
            ' Beta is a power-law product of the C3A, C3S and SO3 fractions and the Blaine value,
            ' damped by the slag share. A zero C3A, C3S or SO3 fraction makes beta 0. A Blaine of
            ' zero makes Pow return infinity, which the next test rejects along with NaN.
            beta = 181.4 * Pow(d, 0.146) * Pow(b, 0.227) * Pow(blaine, -0.535) * Pow(g, 0.558) * Exp(-0.647 * slagfactor / total)
            If beta > 0 AndAlso Not Double.IsInfinity(beta) Then
            Else
                beta = 0
            End If
            nudbeta.Value = beta
            ' Tau uses the same inputs with mostly negative exponents, so a zero C3A, C3S or SO3
            ' fraction or a zero Blaine drives it to infinity, which the next test maps to 0. Slag
            ' and high-CaO ash shares raise tau exponentially. For example, a 0.2 class C share
            ' with CaO 0.25 adds 9.5 × 0.2 × 0.25 = 0.475 to the exponent, multiplying tau by
            ' about 1.61.
            tau = 66.78 * Pow(d, -0.154) * Pow(b, -0.401) * Pow(blaine, -0.804) * Pow(g, -0.758) *
                Exp(2.187 * slagfactor / total + 9.5 * cfactor * classccao / total + 9.5 * ffactor * classfcao / total)
            If tau > 0 AndAlso Not Double.IsInfinity(tau) Then
            Else
                tau = 0
            End If
            nudtau.Value = tau
            ' Fly ash lowers this modifier in proportion to its share, and its term vanishes when
            ' its CaO reaches 0.4; slag raises it by 0.4 per unit share. Example: a 0.2 class F
            ' share with CaO 0.1 gives 1 − 1.05 × 0.2 × 0.75 = 0.8425, while a 0.3 slag share
            ' alone gives 1.12.
            reductionfactor = 1.0 - 1.05 * (cfactor / total * (1.0 - (classccao / 0.4)) + ffactor / total * (1.0 - (classfcao / 0.4))) + 0.4 * slagfactor / total
            ' A zero C3A or C4AF fraction or a zero Blaine makes a power term zero, so actenergy
            ' becomes 0 after the next test.
            actenergy = 22100 * reductionfactor * Pow(d, 0.3) * Pow(e, 0.25) * Pow(blaine, 0.35)
            If actenergy > 0 Then
            Else
                actenergy = 0
            End If
            ' rh weights each oxide fraction by a fixed coefficient. Example: fractions 0.55,
            ' 0.20, 0.07, 0.10, 0.03, 0.01 and 0.02 give 275 + 52 + 60.62 + 42 + 18.72 + 11.86 +
            ' 17 = 477.2.
            rh = 500 * b + 260 * c + 866 * d + 420 * e + 624 * g + 1186 * h + 850 * i
            nudactivationenergy.Value = actenergy
            ' hu weights rh by the cement share, adds fixed terms for slag and the CaO-weighted
            ' ash shares, then multiplies by 1000. For the cement-only example above, hu is 477.2
            ' × 1000 = 477200.
            hu = (rh * cc / total + 461 * slagfactor / total + 1800 * classccao * cfactor / total + 1800 * classfcao * ffactor / total) * 1000


            If hu > 0 Then
            Else
                hu = 0
            End If
            nudHu.Value = hu
        End If
    End Sub

End Class
