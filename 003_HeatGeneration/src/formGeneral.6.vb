' Shows a location's link label on the General tab when a "ST, City" string names it, and turns a
' click on one of those labels into a project-location choice. Each per-state method takes a
' location string, compares it with fixed "ST, City" entries, and sets Visible on the matching
' label of the form held at formtoc.frmGeneral; a string with no match changes nothing. The
' LinkClicked handlers run on the form that owns the label and write a fixed station name into
' cboprojectlocation.Text, so the combo box's own change handling takes the choice from there.
' Labels are only ever shown here, so hiding them again and choosing which per-state method to
' call are left to the callers.
Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form

#Region "General Tab"

    ''' <summary>
    ''' Shows one of four labels when g matches an entry exactly, including the state prefix and the
    ''' space after the comma. For example, "SD, Pierre" makes llblpierre visible, while "Pierre" or
    ''' "SD,Pierre" matches no case and the method returns with nothing changed. It sets the labels
    ''' on formtoc.frmGeneral rather than on Me, so the labels that change are always those of that
    ''' shared instance, whichever instance the call is made on.
    ''' </summary>
    Public Sub southdakotalinks(ByVal g As String)
        ' Select Case compares the whole string and has no Case Else, so a string from another
        ' state, or one with an extra space, falls through without changing anything and without
        ' raising an error.
        Select Case g
            Case "SD, Huron"
                ' Only True is ever assigned. A label that is already visible stays that way, and
                ' a second call with the same g has no further effect.
                formtoc.frmGeneral.llblhuron.Visible = True
            Case "SD, Pierre"
                formtoc.frmGeneral.llblpierre.Visible = True
            Case "SD, Rapid City"
                formtoc.frmGeneral.llblrapidcity.Visible = True
            Case "SD, Sioux Falls"
                formtoc.frmGeneral.llblsiouxfalls.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Five entries with the same pattern as the method above. For example, "TN, Memphis" shows
    ''' llblmemphis. Only the first matching branch runs, so a call changes at most one label.
    ''' </summary>
    Public Sub tennesseelinks(ByVal g As String)
        Select Case g
            Case "TN, Bristol"
                formtoc.frmGeneral.llblbristol.Visible = True
            Case "TN, Chattanooga"
                formtoc.frmGeneral.llblchattanooga.Visible = True
            Case "TN, Knoxville"
                formtoc.frmGeneral.llblknoxville.Visible = True
            Case "TN, Memphis"
                formtoc.frmGeneral.llblmemphis.Visible = True
            Case "TN, Nashville"
                formtoc.frmGeneral.llblnashville.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' "VA, Norfolk" maps to llblnorfolkva, whose field name carries a suffix that the city text
    ''' does not have. A new case must therefore name the label's real field and cannot be built
    ''' from the entry text alone.
    ''' </summary>
    Public Sub virginialinks(ByVal g As String)
        Select Case g
            Case "VA, Lynchburg"
                formtoc.frmGeneral.llbllynchburg.Visible = True
            Case "VA, Norfolk"
                formtoc.frmGeneral.llblnorfolkva.Visible = True
            Case "VA, Richmond"
                formtoc.frmGeneral.llblrichmond.Visible = True
            Case "VA, Roanoke"
                formtoc.frmGeneral.llblroanoke.Visible = True
            Case "VA, Sterling"
                formtoc.frmGeneral.llblsterling.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' There is a single case, so every g other than exactly "VT, Burlington" leaves the form
    ''' unchanged.
    ''' </summary>
    Public Sub vermontlinks(ByVal g As String)
        Select Case g
            Case "VT, Burlington"
                formtoc.frmGeneral.llblburlington.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Five entries. For example, "WA, Quillayute" shows llblquillayute, and any other "WA, ..."
    ''' string matches nothing.
    ''' </summary>
    Public Sub washingtonlinks(ByVal g As String)
        Select Case g
            Case "WA, Olympia"
                formtoc.frmGeneral.llblolympia.Visible = True
            Case "WA, Quillayute"
                formtoc.frmGeneral.llblquillayute.Visible = True
            Case "WA, Seattle"
                formtoc.frmGeneral.llblseattle.Visible = True
            Case "WA, Spokane"
                formtoc.frmGeneral.llblspokane.Visible = True
            Case "WA, Yakima"
                formtoc.frmGeneral.llblyakima.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' City names with inner spaces must be passed with those spaces, as in "WI, Eau Claire" or
    ''' "WI, La Crosse". The label fields drop the spaces (llbleauclaire, llbllacrosse), so the
    ''' string and the field name differ.
    ''' </summary>
    Public Sub wisconsinlinks(ByVal g As String)
        Select Case g
            Case "WI, Eau Claire"
                formtoc.frmGeneral.llbleauclaire.Visible = True
            Case "WI, Green Bay"
                formtoc.frmGeneral.llblgreenbay.Visible = True
            Case "WI, La Crosse"
                formtoc.frmGeneral.llbllacrosse.Visible = True
            Case "WI, Madison"
                formtoc.frmGeneral.llblmadison.Visible = True
            Case "WI, Milwaukee"
                formtoc.frmGeneral.llblmilwaukee.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' "WV, Charleston" maps to llblcharlestonwv, which uses a state suffix like llblnorfolkva
    ''' above. The other two entries map to labels without a suffix.
    ''' </summary>
    Public Sub westvirginialinks(ByVal g As String)
        Select Case g
            Case "WV, Charleston"
                formtoc.frmGeneral.llblcharlestonwv.Visible = True
            Case "WV, Elkins"
                formtoc.frmGeneral.llblelkins.Visible = True
            Case "WV, Huntington"
                formtoc.frmGeneral.llblhuntington.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Five entries. "WY, Rock Springs" needs the inner space to match, and it shows
    ''' llblrocksprings.
    ''' </summary>
    Public Sub wyominglinks(ByVal g As String)
        Select Case g
            Case "WY, Casper"
                formtoc.frmGeneral.llblcasper.Visible = True
            Case "WY, Cheyenne"
                formtoc.frmGeneral.llblcheyenne.Visible = True
            Case "WY, Lander"
                formtoc.frmGeneral.llbllander.Visible = True
            Case "WY, Rock Springs"
                formtoc.frmGeneral.llblrocksprings.Visible = True
            Case "WY, Sheridan"
                formtoc.frmGeneral.llblsheridan.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Each click handler writes a fixed station name into cboprojectlocation.Text. When the
    ''' combo's list holds an item with exactly that text, the ComboBox setter also selects it and
    ''' raises the usual change events. The Iowa and Texas handlers write the "ST, City" entry that
    ''' the list, the weather file names and the chloride data use; the others write the bare name.
    ''' </summary>
    Private Sub llblanchorage_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblanchorage.LinkClicked
        ' The Handles clause is what ties this method to llblanchorage, not the method's name.
        ' Sender and e are ignored, so the same text is written whichever part of the link was
        ' clicked.
        cboprojectlocation.Text = "Anchorage"
    End Sub

    Private Sub llblannette_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblannette.LinkClicked
        ' The handler writes a literal and reads nothing, so repeated clicks write the same text
        ' each time. Whatever the combo box does on a change depends on its own handlers, not on
        ' this method.
        cboprojectlocation.Text = "Annette"
    End Sub

    Private Sub llblbarrow_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblbarrow.LinkClicked
        ' Like every handler here, this assigns Text directly. If the list holds no item with
        ' exactly this text, the combo only shows the string and no item becomes selected.
        cboprojectlocation.Text = "Barrow"
    End Sub

    Private Sub llblbethel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblbethel.LinkClicked
        cboprojectlocation.Text = "Bethel"
    End Sub

    Private Sub llblbettles_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblbettles.LinkClicked
        ' The blank line before End Sub has no effect. The whole body is the single assignment.
        cboprojectlocation.Text = "Bettles"

    End Sub

    Private Sub llblbigdelta_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblbigdelta.LinkClicked
        ' The written text contains a space, "Big Delta". The combo's item must contain that same
        ' space for the setter to select it.
        cboprojectlocation.Text = "Big Delta"

    End Sub

    Private Sub llblcoldbay_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblcoldbay.LinkClicked
        ' This is another two-word name, written with its space as shown.
        cboprojectlocation.Text = "Cold Bay"

    End Sub

    Private Sub llblFairbanks_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblfairbanks.LinkClicked
        ' The method name uses a capital F, but the Handles clause names llblfairbanks. Visual
        ' Basic identifiers ignore case, so the clause binds to the same field.
        cboprojectlocation.Text = "Fairbanks"

    End Sub

    Private Sub llblGulkana_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblgulkana.LinkClicked
        ' The capital G in the method name does not matter, for the same reason as the Fairbanks
        ' handler above: identifiers ignore case.
        cboprojectlocation.Text = "Gulkana"

    End Sub

    Private Sub llblkingsalmon_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblkingsalmon.LinkClicked
        ' "King Salmon" keeps its inner space.
        cboprojectlocation.Text = "King Salmon"

    End Sub

    Private Sub llblKodiak_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblkodiak.LinkClicked
        cboprojectlocation.Text = "Kodiak"

    End Sub

    Private Sub llblkotzebue_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblkotzebue.LinkClicked
        cboprojectlocation.Text = "Kotzebue"

    End Sub

    Private Sub llblmcgrath_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblmcgrath.LinkClicked
        ' "McGrath" has mixed capitals inside the word. The text is written character for
        ' character as it stands.
        cboprojectlocation.Text = "McGrath"

    End Sub

    Private Sub llblNome_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblnome.LinkClicked
        cboprojectlocation.Text = "Nome"

    End Sub

    Private Sub llblstpaul_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblstpaul.LinkClicked
        ' The written text is the short form "St Paul Is", without a period. Any list item or
        ' lookup that is meant to match it must use exactly this form.
        cboprojectlocation.Text = "St Paul Is"

    End Sub

    Private Sub llblTalkeetna_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbltalkeetna.LinkClicked
        cboprojectlocation.Text = "Talkeetna"

    End Sub

    Private Sub llblyakutat_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblyakutat.LinkClicked
        cboprojectlocation.Text = "Yakutat"

    End Sub

    Private Sub llblmobile_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblmobile.LinkClicked
        ' From here on, each handler follows the same one-line pattern. Only the literal changes,
        ' and each literal is the text the combo receives.
        cboprojectlocation.Text = "Mobile"

    End Sub

    Private Sub llblbirmingham_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblbirmingham.LinkClicked
        cboprojectlocation.Text = "Birmingham"

    End Sub

    Private Sub llblhuntsville_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblhuntsville.LinkClicked
        cboprojectlocation.Text = "Huntsville"

    End Sub

    Private Sub llblmontgomery_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblmontgomery.LinkClicked
        cboprojectlocation.Text = "Montgomery"

    End Sub

    Private Sub llblfortsmith_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblfortsmith.LinkClicked
        ' "Fort Smith" is written out in full, with no abbreviation of "Fort".
        cboprojectlocation.Text = "Fort Smith"

    End Sub

    Private Sub llbllittlerock_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbllittlerock.LinkClicked
        cboprojectlocation.Text = "Little Rock"

    End Sub

    Private Sub llblflagstaff_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblflagstaff.LinkClicked
        cboprojectlocation.Text = "Flagstaff"

    End Sub

    Private Sub llblphoenix_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblphoenix.LinkClicked
        cboprojectlocation.Text = "Phoenix"

    End Sub

    Private Sub llblprescott_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblprescott.LinkClicked
        cboprojectlocation.Text = "Prescott"

    End Sub

    Private Sub llbltucson_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbltucson.LinkClicked
        cboprojectlocation.Text = "Tucson"

    End Sub

    Private Sub llblarcata_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblarcata.LinkClicked
        cboprojectlocation.Text = "Arcata"

    End Sub

    Private Sub llblbakersfield_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblbakersfield.LinkClicked
        cboprojectlocation.Text = "Bakersfield"

    End Sub

    Private Sub llbldaggett_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbldaggett.LinkClicked
        cboprojectlocation.Text = "Daggett"

    End Sub

    Private Sub llblfresno_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblfresno.LinkClicked
        cboprojectlocation.Text = "Fresno"

    End Sub

    Private Sub llbllongbeach_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbllongbeach.LinkClicked
        ' "Long Beach" keeps its inner space.
        cboprojectlocation.Text = "Long Beach"

    End Sub

    Private Sub llbllosangeles_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbllosangeles.LinkClicked
        cboprojectlocation.Text = "Los Angeles"

    End Sub

    Private Sub llblsacramento_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblsacramento.LinkClicked
        cboprojectlocation.Text = "Sacramento"

    End Sub

    Private Sub llblsandiego_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblsandiego.LinkClicked
        cboprojectlocation.Text = "San Diego"

    End Sub

    Private Sub llblsanfrancisco_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblsanfrancisco.LinkClicked
        ' "San Francisco" is written out in full.
        cboprojectlocation.Text = "San Francisco"

    End Sub

    Private Sub llblsantamaria_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblsantamaria.LinkClicked
        cboprojectlocation.Text = "Santa Maria"

    End Sub

    Private Sub llblalamosa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblalamosa.LinkClicked
        cboprojectlocation.Text = "Alamosa"

    End Sub

    Private Sub llblboulder_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblboulder.LinkClicked
        cboprojectlocation.Text = "Boulder"

    End Sub

    Private Sub llblcoloradosprings_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblcoloradosprings.LinkClicked
        ' The written text is the short form "Colorado Sprgs", not the label's full spelling. A
        ' matching list item must use this short form.
        cboprojectlocation.Text = "Colorado Sprgs"

    End Sub

    Private Sub llbleagle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbleagle.LinkClicked
        cboprojectlocation.Text = "Eagle"

    End Sub
    Private Sub llblgrandjunction_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblgrandjunction.LinkClicked
        ' This handler begins right after the previous End Sub with no blank line between them.
        ' That has no effect on how it is bound or run.
        cboprojectlocation.Text = "Grand Junction"

    End Sub

    Private Sub llblpueblo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblpueblo.LinkClicked
        cboprojectlocation.Text = "Pueblo"

    End Sub

    Private Sub llblbridgeport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblbridgeport.LinkClicked
        cboprojectlocation.Text = "Bridgeport"

    End Sub

    Private Sub llblhartford_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblhartford.LinkClicked
        cboprojectlocation.Text = "Hartford"

    End Sub

    Private Sub llblwilmington_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblwilmington.LinkClicked
        cboprojectlocation.Text = "Wilmington"

    End Sub

    Private Sub llbldaytonabeach_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbldaytonabeach.LinkClicked
        ' "Daytona Beach" is written with its space.
        cboprojectlocation.Text = "Daytona Beach"

    End Sub

    Private Sub llbljacksonville_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbljacksonville.LinkClicked
        cboprojectlocation.Text = "Jacksonville"

    End Sub

    Private Sub llblKeywest_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblkeywest.LinkClicked
        ' The method name is spelled llblKeywest, but the clause handles llblkeywest. The text
        ' written is "Key West", with a space.
        cboprojectlocation.Text = "Key West"

    End Sub

    Private Sub llblMiami_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblmiami.LinkClicked
        cboprojectlocation.Text = "Miami"

    End Sub

    Private Sub llbltallahassee_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbltallahassee.LinkClicked
        cboprojectlocation.Text = "Tallahassee"

    End Sub

    Private Sub llblTampa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbltampa.LinkClicked
        cboprojectlocation.Text = "Tampa"

    End Sub

    Private Sub llblwestpalmbeach_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblwestpalmbeach.LinkClicked
        ' The three-word name "West Palm Beach" is written as one literal, spaces included.
        cboprojectlocation.Text = "West Palm Beach"

    End Sub

    Private Sub llblAthens_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblathens.LinkClicked
        ' The capital A in the method name does not affect binding, because the Handles clause
        ' names llblathens.
        cboprojectlocation.Text = "Athens"

    End Sub

    Private Sub llblatlanta_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblatlanta.LinkClicked
        cboprojectlocation.Text = "Atlanta"

    End Sub

    Private Sub llblAugusta_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblaugusta.LinkClicked
        cboprojectlocation.Text = "Augusta"

    End Sub

    Private Sub llblColumbus_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblcolumbus.LinkClicked
        cboprojectlocation.Text = "Columbus"

    End Sub

    Private Sub llblMacon_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblmacon.LinkClicked
        cboprojectlocation.Text = "Macon"

    End Sub

    Private Sub llblSavannah_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblsavannah.LinkClicked
        cboprojectlocation.Text = "Savannah"

    End Sub

    Private Sub llblhilo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblhilo.LinkClicked
        ' The text is the bare name "Hilo". Like most handlers here, it carries no "ST, " prefix.
        cboprojectlocation.Text = "Hilo"

    End Sub

    Private Sub llblhonolulu_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblhonolulu.LinkClicked
        cboprojectlocation.Text = "Honolulu"

    End Sub

    Private Sub llblKahului_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblkahului.LinkClicked
        cboprojectlocation.Text = "Kahului"

    End Sub

    Private Sub llbllihue_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbllihue.LinkClicked
        cboprojectlocation.Text = "Lihue"

    End Sub

    Private Sub llblames_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblames.LinkClicked
        ' This handler writes the "ST, City" form, "IA, Ames", with a comma and one space after
        ' the state code. The matching list entry must use the same layout.
        cboprojectlocation.Text = "IA, Ames"

    End Sub

    Private Sub llbldavenport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbldavenport.LinkClicked
        ' This uses the same "IA, " prefix and spacing as the Ames handler above.
        cboprojectlocation.Text = "IA, Davenport"

    End Sub

    Private Sub llblcedarrapids_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblcedarrapids.LinkClicked
        ' "IA, Cedar Rapids" combines the state prefix with a two-word city name, and both spaces
        ' are required for an exact match.
        cboprojectlocation.Text = "IA, Cedar Rapids"

    End Sub

    Private Sub llblbrulingtonia_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblburlingtonia.LinkClicked
        ' The method name is spelled llblbrulingtonia, while the clause handles llblburlingtonia.
        ' Only the Handles clause decides which label triggers this handler. The text written is
        ' "IA, Burlington".
        cboprojectlocation.Text = "IA, Burlington"

    End Sub

    Private Sub llbldesmoines_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbldesmoines.LinkClicked
        ' This is the last handler in this run to write an "IA, " prefix.
        cboprojectlocation.Text = "IA, Des Moines"

    End Sub

    Private Sub llblmasoncity_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblmasoncity.LinkClicked
        ' This handler writes the bare name "Mason City" without any state prefix, unlike the "IA,
        ' ..." handlers just above.
        cboprojectlocation.Text = "Mason City"

    End Sub

    Private Sub llblsiouxcity_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblsiouxcity.LinkClicked
        ' This also writes a bare name, "Sioux City".
        cboprojectlocation.Text = "Sioux City"

    End Sub

    Private Sub llblwaterloo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblwaterloo.LinkClicked
        ' This writes the bare name "Waterloo".
        cboprojectlocation.Text = "Waterloo"

    End Sub

    Private Sub llblboise_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblboise.LinkClicked
        cboprojectlocation.Text = "Boise"

    End Sub

    Private Sub llblpocatello_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblpocatello.LinkClicked
        cboprojectlocation.Text = "Pocatello"

    End Sub

    Private Sub llblchicago_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblchicago.LinkClicked
        cboprojectlocation.Text = "Chicago"

    End Sub

    Private Sub llblMoline_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblmoline.LinkClicked
        ' The method name uses a capital M, but the clause names llblmoline. The binding works the
        ' same either way.
        cboprojectlocation.Text = "Moline"

    End Sub

    Private Sub llblpeoria_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblpeoria.LinkClicked
        cboprojectlocation.Text = "Peoria"

    End Sub

    Private Sub llblrockford_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblrockford.LinkClicked
        cboprojectlocation.Text = "Rockford"

    End Sub

    Private Sub llblspringfield_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblspringfield.LinkClicked
        ' This writes "Springfield". The llblspringfieldmo handler writes the same literal, so
        ' after either click the combo holds identical text.
        cboprojectlocation.Text = "Springfield"

    End Sub

    Private Sub llblevansville_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblevansville.LinkClicked
        cboprojectlocation.Text = "Evansville"

    End Sub

    Private Sub llblfortwayne_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblfortwayne.LinkClicked
        cboprojectlocation.Text = "Fort Wayne"

    End Sub

    Private Sub llblindianapolis_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblindianapolis.LinkClicked
        cboprojectlocation.Text = "Indianapolis"

    End Sub

    Private Sub llblsouthbend_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblsouthbend.LinkClicked
        cboprojectlocation.Text = "South Bend"

    End Sub

    Private Sub llbldodgecity_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbldodgecity.LinkClicked
        cboprojectlocation.Text = "Dodge City"

    End Sub

    Private Sub llblgoodland_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblgoodland.LinkClicked
        cboprojectlocation.Text = "Goodland"

    End Sub

    Private Sub llbltopeka_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbltopeka.LinkClicked
        cboprojectlocation.Text = "Topeka"

    End Sub

    Private Sub llblwichita_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblwichita.LinkClicked
        cboprojectlocation.Text = "Wichita"

    End Sub

    Private Sub llblcovington_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblcovington.LinkClicked
        cboprojectlocation.Text = "Covington"

    End Sub

    Private Sub llbllexington_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbllexington.LinkClicked
        cboprojectlocation.Text = "Lexington"

    End Sub

    Private Sub llblLouisville_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbllouisville.LinkClicked
        ' The capital L in the method name does not affect binding, because the clause names
        ' llbllouisville.
        cboprojectlocation.Text = "Louisville"

    End Sub

    Private Sub llblbatonrouge_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblbatonrouge.LinkClicked
        cboprojectlocation.Text = "Baton Rouge"

    End Sub

    Private Sub llbllakecharles_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbllakecharles.LinkClicked
        cboprojectlocation.Text = "Lake Charles"

    End Sub

    Private Sub llblneworleans_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblneworleans.LinkClicked
        cboprojectlocation.Text = "New Orleans"

    End Sub

    Private Sub llblshreveport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblshreveport.LinkClicked
        cboprojectlocation.Text = "Shreveport"

    End Sub

    Private Sub llblboston_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblboston.LinkClicked
        cboprojectlocation.Text = "Boston"

    End Sub

    Private Sub llblworcester_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblworcester.LinkClicked
        cboprojectlocation.Text = "Worcester"

    End Sub

    Private Sub llblbaltimore_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblbaltimore.LinkClicked
        cboprojectlocation.Text = "Baltimore"

    End Sub

    Private Sub llblcaribou_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblcaribou.LinkClicked
        cboprojectlocation.Text = "Caribou"

    End Sub

    Private Sub llblportland_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblportland.LinkClicked
        cboprojectlocation.Text = "Portland"

    End Sub

    Private Sub llblalpena_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblalpena.LinkClicked
        cboprojectlocation.Text = "Alpena"

    End Sub

    Private Sub llbldetroit_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbldetroit.LinkClicked
        cboprojectlocation.Text = "Detroit"

    End Sub

    Private Sub llblflint_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblflint.LinkClicked
        ' This literal is all lower case, "flint", unlike the other names in this file. The
        ' combo's Text holds the string exactly as written.
        cboprojectlocation.Text = "flint"

    End Sub

    Private Sub llblgrandrapids_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblgrandrapids.LinkClicked
        cboprojectlocation.Text = "Grand Rapids"

    End Sub

    Private Sub llblhoughton_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblhoughton.LinkClicked
        cboprojectlocation.Text = "Houghton"

    End Sub

    Private Sub llbllansing_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbllansing.LinkClicked
        cboprojectlocation.Text = "Lansing"

    End Sub

    Private Sub llblmuskegon_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblmuskegon.LinkClicked
        cboprojectlocation.Text = "Muskegon"

    End Sub

    Private Sub llblsaultstemarie_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblsaultstemarie.LinkClicked
        ' "Sault Ste Marie" has no periods. A list item meant to match it must use the same
        ' spelling.
        cboprojectlocation.Text = "Sault Ste Marie"

    End Sub

    Private Sub llbltraversecity_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbltraversecity.LinkClicked
        cboprojectlocation.Text = "Traverse City"

    End Sub

    Private Sub llblduluth_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblduluth.LinkClicked
        cboprojectlocation.Text = "Duluth"

    End Sub

    Private Sub llblintlfalls_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblintlfalls.LinkClicked
        ' The apostrophe in "Int'l Falls" is part of the string literal and must appear in any
        ' item meant to match it.
        cboprojectlocation.Text = "Int'l Falls"

    End Sub

    Private Sub llblminneapolis_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblminneapolis.LinkClicked
        cboprojectlocation.Text = "Minneapolis"

    End Sub

    Private Sub llblrochester_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblrochester.LinkClicked
        cboprojectlocation.Text = "Rochester"

    End Sub

    Private Sub llblsaintcloud_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblsaintcloud.LinkClicked
        ' The text is "Saint Cloud" spelled out, unlike "St Paul Is" and "St Louis", which use
        ' "St".
        cboprojectlocation.Text = "Saint Cloud"

    End Sub

    Private Sub llblcolumbia_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblcolumbia.LinkClicked
        cboprojectlocation.Text = "Columbia"

    End Sub

    Private Sub llblkansascity_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblkansascity.LinkClicked
        cboprojectlocation.Text = "Kansas City"

    End Sub

    Private Sub llblspringfieldmo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblspringfieldmo.LinkClicked
        ' This writes the same "Springfield" text as llblspringfield_LinkClicked. The field name
        ' llblspringfieldmo only keeps the two labels apart on the form.
        cboprojectlocation.Text = "Springfield"

    End Sub

    Private Sub llblstlouis_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblstlouis.LinkClicked
        ' This uses the short "St" form with no period, "St Louis".
        cboprojectlocation.Text = "St Louis"

    End Sub

    Private Sub llbljackson_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblJackson.LinkClicked
        ' The method name is lower case, but the clause names llblJackson. Because identifiers
        ' ignore case, this binds to the same field.
        cboprojectlocation.Text = "Jackson"

    End Sub

    Private Sub llblmeridian_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblmeridian.LinkClicked
        cboprojectlocation.Text = "Meridian"

    End Sub

    Private Sub llblbillings_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblbillings.LinkClicked
        cboprojectlocation.Text = "Billings"

    End Sub

    Private Sub llblcutbank_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblcutbank.LinkClicked
        ' "Cut Bank" is written with its inner space.
        cboprojectlocation.Text = "Cut Bank"

    End Sub

    Private Sub llblglasgow_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblglasgow.LinkClicked
        cboprojectlocation.Text = "Glasgow"

    End Sub

    Private Sub llblgreatfalls_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblgreatfalls.LinkClicked
        cboprojectlocation.Text = "Great Falls"

    End Sub

    Private Sub llblhelena_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblhelena.LinkClicked
        cboprojectlocation.Text = "Helena"

    End Sub

    Private Sub llblkalispell_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblkalispell.LinkClicked
        cboprojectlocation.Text = "Kalispell"

    End Sub

    Private Sub llbllewistown_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbllewistown.LinkClicked
        cboprojectlocation.Text = "Lewistown"

    End Sub

    Private Sub llblmilescity_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblmilescity.LinkClicked
        cboprojectlocation.Text = "Miles City"

    End Sub
    Private Sub llblMIssoula_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblmissoula.LinkClicked
        ' The method name is spelled llblMIssoula, and the clause handles llblmissoula. Because
        ' identifiers ignore case, this binds like the others, and the text written is "Missoula".
        cboprojectlocation.Text = "Missoula"
    End Sub

    Private Sub llblasheville_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblasheville.LinkClicked
        ' Like all the handlers here, this one only fires on a click. A LinkLabel that is not
        ' visible gets no clicks, so the label must be shown before this handler can run.
        cboprojectlocation.Text = "Asheville"

    End Sub

    Private Sub llblcapehatteras_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblcapehatteras.LinkClicked
        ' This is the last handler in the region. It follows the same single-assignment pattern
        ' and has no further side effects.
        cboprojectlocation.Text = "Cape Hatteras"

    End Sub

#End Region

End Class
