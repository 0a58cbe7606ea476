Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each handler below ignores sender and e and overwrites whatever is in the project-location
    ''' box, including text the user typed. The written string is the whole result of a click, so
    ''' its spelling decides which climate data can be matched; changing a string changes what a
    ''' click selects. State suffixes in control names (nc, va, oh, or, sc, wv, ny) are never
    ''' carried into the text.
    ''' </summary>
    Private Sub llblcharlotte_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblcharlotte.LinkClicked
        ' Handles ties this sub to the WithEvents field llblcharlotte. VB attaches the handler
        ' whenever that field is given a label and detaches it from the label it held before, so
        ' reassigning the field moves the wiring instead of doubling it. The single assignment is
        ' the whole body, so a second click on this link leaves Charlotte again.
        cboprojectlocation.Text = "Charlotte"
    End Sub

    Private Sub llblgreensboro_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblgreensboro.LinkClicked
        ' Nothing is appended or merged. If the box held Charlotte, one click here leaves
        ' Greensboro alone, ten characters long, and the earlier value is gone. When several links
        ' are clicked in turn, only the last one's string remains.
        cboprojectlocation.Text = "Greensboro"
    End Sub

    Private Sub llblraleigh_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblraleigh.LinkClicked
        ' This string is written all in lower case, unlike neighbours such as Greensboro and
        ' Charlotte. The box receives raleigh with exactly that casing, so any code reading the
        ' text sees a lower-case r at index 0.
        cboprojectlocation.Text = "raleigh"
    End Sub

    Private Sub llblwilmingtonnc_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblwilmingtonnc.LinkClicked
        ' Only the city name is written; the nc in the control name does not reach the box.
        cboprojectlocation.Text = "Wilmington"
    End Sub

    Private Sub llblbismarck_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblbismarck.LinkClicked
        ' Bismarck, Fargo and Minot are single capitalised words with no state text. A city of the
        ' same name in another state would therefore leave identical box text.
        cboprojectlocation.Text = "Bismarck"
    End Sub

    ''' <summary>
    ''' VB identifiers are case-insensitive, so llblFargo here and llblfargo in the Handles clause
    ''' name the same thing; the Handles clause alone decides which label raises this.
    ''' </summary>
    Private Sub llblFargo_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblfargo.LinkClicked
        cboprojectlocation.Text = "Fargo"
    End Sub

    Private Sub llblminot_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblminot.LinkClicked
        cboprojectlocation.Text = "Minot"
    End Sub

    Private Sub llblgrandisland_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblgrandisland.LinkClicked
        ' The two words are joined by one space, giving a 12-character string. A double space or a
        ' trailing blank would make a different string for anything that compares this text, so
        ' the spacing is part of the value.
        cboprojectlocation.Text = "Grand Island"
    End Sub

    Private Sub llblnorfolkva_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblnorfolkva.LinkClicked
        ' llblnorfolk further down writes this same text, so after either click the box holds
        ' Norfolk and nothing in it records which of the two links was used.
        cboprojectlocation.Text = "Norfolk"
    End Sub

    Private Sub llblnorthplatte_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblnorthplatte.LinkClicked
        ' North Platte and North Bend, written further down, share their first six characters:
        ' North followed by a space. They first differ at index 6, where P and B stand, so any
        ' comparison limited to six or fewer leading characters could not tell them apart.
        cboprojectlocation.Text = "North Platte"
    End Sub

    Private Sub llblomaha_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblomaha.LinkClicked
        cboprojectlocation.Text = "Omaha"
    End Sub

    Private Sub llblscottsbluff_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblscottsbluff.LinkClicked
        ' The label name runs scotts and bluff together, and so does the text. Scottsbluff has
        ' eleven characters and no inner space, unlike Grand Island or North Platte, where the
        ' text inserts a space the label name lacks.
        cboprojectlocation.Text = "Scottsbluff"
    End Sub

    Private Sub llblconcord_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblconcord.LinkClicked
        cboprojectlocation.Text = "Concord"
    End Sub

    Private Sub llblelko_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblelko.LinkClicked
        cboprojectlocation.Text = "Elko"
    End Sub

    Private Sub llblely_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblely.LinkClicked
        ' At three characters, Ely is the shortest text any handler here writes. Elko and Elkins
        ' share only their first two letters with it, so all three are distinct strings from index
        ' 2 on.
        cboprojectlocation.Text = "Ely"
    End Sub

    Private Sub llbllasvegas_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbllasvegas.LinkClicked
        ' The control name llbllasvegas is all lower case with no space, while the text has an
        ' inner space and a capital V. The displayed name therefore cannot be rebuilt from the
        ' control name by a fixed rule; this literal is its only source.
        cboprojectlocation.Text = "Las Vegas"
    End Sub

    Private Sub llblreno_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblreno.LinkClicked
        cboprojectlocation.Text = "Reno"
    End Sub

    Private Sub llbltonopah_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbltonopah.LinkClicked
        cboprojectlocation.Text = "Tonopah"
    End Sub

    Private Sub llblwinnemucca_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblwinnemucca.LinkClicked
        cboprojectlocation.Text = "Winnemucca"
    End Sub

    Private Sub llblalbany_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblalbany.LinkClicked
        cboprojectlocation.Text = "Albany"
    End Sub

    Private Sub llblbinghamton_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblbinghamton.LinkClicked
        cboprojectlocation.Text = "Binghamton"
    End Sub

    Private Sub llblbuffalo_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblbuffalo.LinkClicked
        cboprojectlocation.Text = "Buffalo"
    End Sub

    Private Sub llblmassena_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblmassena.LinkClicked
        cboprojectlocation.Text = "Massena"
    End Sub

    Private Sub llblnewyorkcity_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblnewyorkcity.LinkClicked
        ' New York City is written in full as three words, 13 characters. Newark, a few handlers
        ' on, shares only New with it and differs at index 3, where this string has a space and
        ' Newark has a.
        cboprojectlocation.Text = "New York City"
    End Sub

    Private Sub llblrochesterny_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblrochesterny.LinkClicked
        ' Written without the ny suffix, so the box holds only Rochester.
        cboprojectlocation.Text = "Rochester"
    End Sub

    Private Sub llblsyracuse_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblsyracuse.LinkClicked
        cboprojectlocation.Text = "Syracuse"
    End Sub

    Private Sub llblatlanticcity_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblatlanticcity.LinkClicked
        ' Atlantic City is two words and 13 characters. Like New York City and Oklahoma City, it
        ' keeps City in the text, whereas the Salt Lake handler drops it.
        cboprojectlocation.Text = "Atlantic City"
    End Sub

    Private Sub llblnewark_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblnewark.LinkClicked
        cboprojectlocation.Text = "Newark"
    End Sub

    Private Sub llblalbuquerque_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblalbuquerque.LinkClicked
        cboprojectlocation.Text = "Albuquerque"
    End Sub

    Private Sub llbltucumcari_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbltucumcari.LinkClicked
        cboprojectlocation.Text = "Tucumcari"
    End Sub

    Private Sub llblguam_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblguam.LinkClicked
        ' Guam, and San Juan just below, are written as bare place names, the same form the state
        ' cities around them use. Nothing in the box text marks them as different from those
        ' entries.
        cboprojectlocation.Text = "Guam"
    End Sub

    Private Sub llblsanjuan_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblsanjuan.LinkClicked
        cboprojectlocation.Text = "San Juan"
    End Sub

    Private Sub llblakron_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblakron.LinkClicked
        cboprojectlocation.Text = "Akron"
    End Sub

    Private Sub llblcleveland_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblcleveland.LinkClicked
        cboprojectlocation.Text = "Cleveland"
    End Sub

    Private Sub llblcolumbusoh_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblcolumbusoh.LinkClicked
        ' Written without the oh suffix, so the box holds only Columbus.
        cboprojectlocation.Text = "Columbus"
    End Sub

    Private Sub llbldayton_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbldayton.LinkClicked
        cboprojectlocation.Text = "Dayton"
    End Sub

    Private Sub llblmansfield_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblmansfield.LinkClicked
        cboprojectlocation.Text = "Mansfield"
    End Sub

    Private Sub llbltoledo_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbltoledo.LinkClicked
        cboprojectlocation.Text = "Toledo"
    End Sub

    Private Sub llblyoungstown_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblyoungstown.LinkClicked
        cboprojectlocation.Text = "Youngstown"
    End Sub

    Private Sub llbloklahomacity_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbloklahomacity.LinkClicked
        cboprojectlocation.Text = "Oklahoma City"
    End Sub

    Private Sub llbltulsa_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbltulsa.LinkClicked
        cboprojectlocation.Text = "Tulsa"
    End Sub

    Private Sub llblastoria_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblastoria.LinkClicked
        cboprojectlocation.Text = "Astoria"
    End Sub

    Private Sub llblburns_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblburns.LinkClicked
        cboprojectlocation.Text = "Burns"
    End Sub

    Private Sub llbleugene_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbleugene.LinkClicked
        cboprojectlocation.Text = "Eugene"
    End Sub

    Private Sub llblmedford_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblmedford.LinkClicked
        cboprojectlocation.Text = "Medford"
    End Sub

    Private Sub llblnorthbend_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblnorthbend.LinkClicked
        ' North Bend repeats the North-plus-space opening of North Platte. The two strings first
        ' part at index 6.
        cboprojectlocation.Text = "North Bend"
    End Sub

    Private Sub llblpendleton_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblpendleton.LinkClicked
        cboprojectlocation.Text = "Pendleton"
    End Sub

    Private Sub llblportlandor_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblportlandor.LinkClicked
        ' Written without the or suffix, so the box holds only Portland.
        cboprojectlocation.Text = "Portland"
    End Sub

    Private Sub llblredmond_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblredmond.LinkClicked
        cboprojectlocation.Text = "Redmond"
    End Sub

    Private Sub llblsalem_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblsalem.LinkClicked
        ' Salem and Salt Lake share the letters Sal and first differ at index 3, e against t.
        cboprojectlocation.Text = "Salem"
    End Sub

    Private Sub llblallentown_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblallentown.LinkClicked
        cboprojectlocation.Text = "Allentown"
    End Sub

    Private Sub llblbradford_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblbradford.LinkClicked
        cboprojectlocation.Text = "Bradford"
    End Sub

    Private Sub llblerie_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblerie.LinkClicked
        cboprojectlocation.Text = "Erie"
    End Sub

    Private Sub llblharrisburg_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblharrisburg.LinkClicked
        cboprojectlocation.Text = "Harrisburg"
    End Sub

    Private Sub llblphiladelphia_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblphiladelphia.LinkClicked
        cboprojectlocation.Text = "Philadelphia"
    End Sub

    Private Sub llblpittsburgh_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblpittsburgh.LinkClicked
        cboprojectlocation.Text = "Pittsburgh"
    End Sub

    Private Sub llblwilkesbarre_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblwilkesbarre.LinkClicked
        ' The hyphen is part of the written name and goes into the box exactly as given here.
        cboprojectlocation.Text = "Wilkes-Barre"
    End Sub

    Private Sub llblwilliamsport_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblwilliamsport.LinkClicked
        ' Williamsport and Wilkes-Barre share only Wil. They differ at index 3, where this string
        ' has l and the other has k.
        cboprojectlocation.Text = "Williamsport"
    End Sub

    Private Sub llblprovidence_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblprovidence.LinkClicked
        cboprojectlocation.Text = "Providence"
    End Sub

    ''' <summary>
    ''' Charleston and Charlotte share the five letters Charl and first differ at index 5, e against
    ''' o.
    ''' </summary>
    Private Sub llblcharleston_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblcharleston.LinkClicked
        ' llblcharlestonwv writes this same Charleston, so the box text alone cannot tell the two
        ' links apart.
        cboprojectlocation.Text = "Charleston"
    End Sub

    ''' <summary>
    ''' Columbia and Columbus, which llblcolumbusoh writes, share the six letters Columb. They
    ''' differ at index 6, i against u, so a match on the first six characters alone could not
    ''' separate them.
    ''' </summary>
    Private Sub llblcolumbiasc_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblcolumbiasc.LinkClicked
        ' Written without the sc suffix, so the box holds only Columbia.
        cboprojectlocation.Text = "Columbia"
    End Sub

    ''' <summary>
    ''' Same case-insensitive match as llblFargo: llblGreenville and llblgreenville are one
    ''' identifier, and the Handles clause does the wiring.
    ''' </summary>
    Private Sub llblGreenville_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblgreenville.LinkClicked
        ' Greensboro, Greenville and Green Bay all begin with the five letters Green. They part at
        ' index 5, where s, v and a space stand, so a match on that prefix alone finds three
        ' candidates.
        cboprojectlocation.Text = "Greenville"
    End Sub

    Private Sub llblhuron_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblhuron.LinkClicked
        cboprojectlocation.Text = "Huron"
    End Sub

    Private Sub llblpierre_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblpierre.LinkClicked
        cboprojectlocation.Text = "Pierre"
    End Sub

    Private Sub llblrapidcity_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblrapidcity.LinkClicked
        cboprojectlocation.Text = "Rapid City"
    End Sub

    Private Sub llblsiouxfalls_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblsiouxfalls.LinkClicked
        ' Sioux Falls and TX, Wichita Falls both end in the same six characters, a space followed
        ' by Falls. A comparison that looks only at the end of the text could not separate them,
        ' though their starts differ from index 0.
        cboprojectlocation.Text = "Sioux Falls"
    End Sub

    Private Sub llblbristol_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblbristol.LinkClicked
        cboprojectlocation.Text = "Bristol"
    End Sub

    Private Sub llblchattanooga_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblchattanooga.LinkClicked
        cboprojectlocation.Text = "Chattanooga"
    End Sub

    Private Sub llblknoxville_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblknoxville.LinkClicked
        cboprojectlocation.Text = "Knoxville"
    End Sub

    Private Sub llblmemphis_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblmemphis.LinkClicked
        cboprojectlocation.Text = "Memphis"
    End Sub

    Private Sub llblnashville_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblnashville.LinkClicked
        cboprojectlocation.Text = "Nashville"
    End Sub

    Private Sub llbllynchburg_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbllynchburg.LinkClicked
        cboprojectlocation.Text = "Lynchburg"
    End Sub

    Private Sub llblnorfolk_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblnorfolk.LinkClicked
        ' Same text as llblnorfolkva writes; once the box is filled the two links leave identical
        ' results.
        cboprojectlocation.Text = "Norfolk"
    End Sub

    Private Sub llblrichmond_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblrichmond.LinkClicked
        ' Redmond and Richmond share their first letter and the ending mond. They differ at index
        ' 1, e against i, and are 7 and 8 characters long.
        cboprojectlocation.Text = "Richmond"
    End Sub

    Private Sub llblroanoke_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblroanoke.LinkClicked
        cboprojectlocation.Text = "Roanoke"
    End Sub

    Private Sub llblsterling_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblsterling.LinkClicked
        ' Like raleigh, this text is entirely lower case. These two are the only handlers whose
        ' text begins with a lower-case letter; all the others, the TX group included, begin with
        ' a capital.
        cboprojectlocation.Text = "sterling"
    End Sub

    Private Sub llblburlington_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblburlington.LinkClicked
        cboprojectlocation.Text = "Burlington"
    End Sub

    Private Sub llblolympia_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblolympia.LinkClicked
        cboprojectlocation.Text = "Olympia"
    End Sub

    Private Sub llblquillayute_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblquillayute.LinkClicked
        cboprojectlocation.Text = "Quillayute"
    End Sub

    Private Sub llblseattle_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblseattle.LinkClicked
        cboprojectlocation.Text = "Seattle"
    End Sub

    Private Sub llblspokane_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblspokane.LinkClicked
        cboprojectlocation.Text = "Spokane"
    End Sub

    Private Sub llblyakima_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblyakima.LinkClicked
        cboprojectlocation.Text = "Yakima"
    End Sub
    ''' <summary>
    ''' The method name and the label in the Handles clause are spelled differently. Wiring comes
    ''' only from Handles llbleauclaire, so renaming the method changes nothing, while renaming the
    ''' label without updating this clause stops compilation.
    ''' </summary>
    Private Sub llbleuaclaire_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbleauclaire.LinkClicked
        ' The text splits eauclaire into Eau Claire, with a space and two capitals, ten
        ' characters. No fixed rule, such as capitalising the first letter, turns the label name
        ' into this form.
        cboprojectlocation.Text = "Eau Claire"
    End Sub

    Private Sub llblgreenbay_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblgreenbay.LinkClicked
        cboprojectlocation.Text = "Green Bay"
    End Sub

    Private Sub llbllacrosse_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbllacrosse.LinkClicked
        ' La Crosse likewise gains a space and a second capital that llbllacrosse lacks. The text
        ' is nine characters long.
        cboprojectlocation.Text = "La Crosse"
    End Sub

    Private Sub llblmadison_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblmadison.LinkClicked
        cboprojectlocation.Text = "Madison"
    End Sub

    Private Sub llblmilwaukee_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblmilwaukee.LinkClicked
        cboprojectlocation.Text = "Milwaukee"
    End Sub

    Private Sub llblcharlestonwv_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblcharlestonwv.LinkClicked
        ' The wv in the control name is dropped, so this writes the same Charleston as
        ' llblcharleston and both links leave identical text in the box.
        cboprojectlocation.Text = "Charleston"
    End Sub

    Private Sub llblelkins_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblelkins.LinkClicked
        ' Elkins and Elko share the three letters Elk and differ at index 3, i against o.
        cboprojectlocation.Text = "Elkins"
    End Sub

    Private Sub llblhuntington_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblhuntington.LinkClicked
        cboprojectlocation.Text = "Huntington"
    End Sub

    Private Sub llblcasper_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblcasper.LinkClicked
        cboprojectlocation.Text = "Casper"
    End Sub

    Private Sub llblcheyenne_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblcheyenne.LinkClicked
        cboprojectlocation.Text = "Cheyenne"
    End Sub

    Private Sub llbllander_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbllander.LinkClicked
        cboprojectlocation.Text = "Lander"
    End Sub

    Private Sub llblrocksprings_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblrocksprings.LinkClicked
        cboprojectlocation.Text = "Rock Springs"
    End Sub

    Private Sub llblsheridan_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblsheridan.LinkClicked
        cboprojectlocation.Text = "Sheridan"
    End Sub

    Private Sub llblelpaso_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblelpaso.LinkClicked
        ' From here to Brownsville, each handler writes a TX, prefix before the city. Its first
        ' four characters are T, X, a comma and a space, so in TX, El Paso the city starts at
        ' index 4 and the whole string is 11 characters. Handlers above this point write the bare
        ' city name, so the two groups leave text of different shapes.
        cboprojectlocation.Text = "TX, El Paso"
    End Sub

    Private Sub llblmidland_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblmidland.LinkClicked
        ' The prefix is the same four characters in every Texas handler. TX, Midland is 11
        ' characters, and removing the first four, comma and space included, leaves the
        ' 7-character Midland.
        cboprojectlocation.Text = "TX, Midland"
    End Sub

    Private Sub llbllubbock_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbllubbock.LinkClicked
        cboprojectlocation.Text = "TX, Lubbock"
    End Sub

    Private Sub llblamarillo_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblamarillo.LinkClicked
        cboprojectlocation.Text = "TX, Amarillo"
    End Sub

    Private Sub llblwichitafalls_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblwichitafalls.LinkClicked
        ' TX, Wichita Falls is 17 characters: four for the prefix and thirteen for the two-word
        ' city name, which keeps its inner space.
        cboprojectlocation.Text = "TX, Wichita Falls"
    End Sub

    Private Sub llblabilene_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblabilene.LinkClicked
        cboprojectlocation.Text = "TX, Abilene"
    End Sub

    Private Sub llblsanangelo_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblsanangelo.LinkClicked
        ' TX, San Angelo and TX, San Antonio share their first ten characters, TX, San An, and
        ' first differ at index 10, g against t. A comparison cut off at ten characters or fewer
        ' would treat them as the same.
        cboprojectlocation.Text = "TX, San Angelo"
    End Sub

    Private Sub llblfortworth_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblfortworth.LinkClicked
        ' TX, Fort Worth and TX, Port Arthur first differ at index 4, the first letter of the
        ' city, F against P. They then match again on ort at indexes 5 through 7.
        cboprojectlocation.Text = "TX, Fort Worth"
    End Sub

    Private Sub llblwaco_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblwaco.LinkClicked
        cboprojectlocation.Text = "TX, Waco"
    End Sub

    Private Sub llbllufkin_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbllufkin.LinkClicked
        ' TX, Lufkin and TX, Lubbock share Lu after the prefix and part at index 6, f against b.
        cboprojectlocation.Text = "TX, Lufkin"
    End Sub

    Private Sub llblaustin_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblaustin.LinkClicked
        cboprojectlocation.Text = "TX, Austin"
    End Sub

    Private Sub llblsanantonio_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblsanantonio.LinkClicked
        cboprojectlocation.Text = "TX, San Antonio"
    End Sub

    Private Sub llblvictoria_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblvictoria.LinkClicked
        cboprojectlocation.Text = "TX, Victoria"
    End Sub

    Private Sub llblcorpuschristi_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblcorpuschristi.LinkClicked
        ' The text is 18 characters in total: four for the TX, prefix and fourteen for Corpus
        ' Christi, including its inner space.
        cboprojectlocation.Text = "TX, Corpus Christi"
    End Sub

    Private Sub llblhouston_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblhouston.LinkClicked
        cboprojectlocation.Text = "TX, Houston"
    End Sub

    Private Sub llblportarthur_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblportarthur.LinkClicked
        cboprojectlocation.Text = "TX, Port Arthur"
    End Sub

    Private Sub llblbrownsville_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblbrownsville.LinkClicked
        ' Brownsville closes the TX group. The Salt Lake and Cedar City handlers that follow
        ' return to the bare-name form with no state prefix.
        cboprojectlocation.Text = "TX, Brownsville"
    End Sub

    ''' <summary>
    ''' The label is llblsaltlakecity but the written text is Salt Lake without City; the string
    ''' here, not the label name, is what ends up in the box.
    ''' </summary>
    Private Sub llblsaltlake_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblsaltlakecity.LinkClicked
        cboprojectlocation.Text = "Salt Lake"
    End Sub

    Private Sub llblcedarcity_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblcedarcity.LinkClicked
        ' Cedar City keeps its City ending and is ten characters long, while the Salt Lake handler
        ' just above drops City from its text. The label names llblcedarcity and llblsaltlakecity
        ' both contain city, so only the literal decides what the box receives.
        cboprojectlocation.Text = "Cedar City"
    End Sub

End Class
