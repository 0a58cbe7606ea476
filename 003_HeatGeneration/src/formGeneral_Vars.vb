Imports General_Functions.Declarations
Imports ConcreteThermalLibrary.Utilities
Imports ExcelLibrary
Imports General_Functions.General_Functions
Imports System.Environment
Imports HeatGeneration.DataSetHeatGeneration


Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Routes a two-letter state or territory code to the matching per-state method, passing g
    ''' through unchanged. This method hides nothing itself, so links shown by an earlier call stay
    ''' visible unless hidelinks runs first.
    ''' </summary>
    Public Sub showstatelinks(g As String, state As String)

        ' Only exact matches of the listed codes do anything. There is no Case Else, so an
        ' unknown, empty or Nothing code falls through silently and leaves every link as it was.
        Select Case state
            ' Select Case compares state with each literal using the string comparison that Option
            ' Compare sets for this file. Under Binary comparison, the default, a lowercase "ak"
            ' or a padded " AK" matches no arm, so callers should pass trimmed upper-case codes.
            Case "AK"
                ' Each handler gets g exactly as it came in. This router never reads or checks g,
                ' so a Nothing or empty g reaches the handler, and any check of it must happen
                ' there.
                alaskalinks(g)
            Case "AL"
                alabamalinks(g)
            Case "AR"
                arkansaslinks(g)
            Case "AZ"
                arizonalinks(g)
            ' The arms test only for equality and use no range or pattern form such as Case "A" To
            ' "C", so a code like "C" or "CAL" does nothing.
            Case "CA"
                californialinks(g)
            Case "CO"
                coloradolinks(g)
            Case "CT"
                connecticutlinks(g)
            Case "DE"
                delawarelinks(g)
            Case "FL"
                floridalinks(g)
            Case "GA"
                georgialinks(g)
            Case "HI"
                hawaiilinks(g)
            Case "IA"
                iowalinks(g)
            Case "ID"
                idaholinks(g)
            Case "IL"
                illinoislinks(g)
            Case "IN"
                indianalinks(g)
            ' There are 52 arms, each calling a different handler. Adding a region means one new
            ' Case here and one new handler, and its labels must also be added to hidelinks.
            Case "KS"
                kansaslinks(g)
            Case "KY"
                kentuckylinks(g)
            Case "LA"
                louisianalinks(g)
            Case "MA"
                massachusettslinks(g)
            Case "MD"
                marylandlinks(g)
            Case "ME"
                mainelinks(g)
            Case "MI"
                michiganlinks(g)
            Case "MN"
                minnesotalinks(g)
            Case "MO"
                missourilinks(g)
            Case "MS"
                mississippilinks(g)
            Case "MT"
                montanalinks(g)
            ' If a Case literal were repeated, only its first arm would ever run and the second
            ' would be dead. Keeping the codes grouped by first letter makes such a repeat easy to
            ' spot.
            Case "NC"
                northcarolinalinks(g)
            Case "ND"
                northdakotalinks(g)
            Case "NE"
                nebraskalinks(g)
            Case "NH"
                newhampshirelinks(g)
            Case "NJ"
                newjerseylinks(g)
            Case "NM"
                newmexicolinks(g)
            Case "NV"
                nevadalinks(g)
            Case "NY"
                newyorklinks(g)
            Case "OH"
                ohiolinks(g)
            Case "OK"
                oklahomalinks(g)
            Case "OR"
                oregonlinks(g)
            Case "PA"
                ' Each arm makes exactly one call and nothing else, so showstatelinks itself
                ' changes no state. What becomes visible is decided entirely inside the chosen
                ' handler.
                pennsylvanialinks(g)
            ' The code "PI" goes to guamlinks, so callers must pass "PI" to reach that handler.
            Case "PI"
                ' No other code reaches guamlinks, so changing "PI" here means changing every
                ' caller that passes it.
                guamlinks(g)
            Case "PR"
                puertoricolinks(g)
            Case "RI"
                rhodeislandlinks(g)
            Case "SC"
                southcarolinalinks(g)
            Case "SD"
                southdakotalinks(g)
            ' Each handler is called as a statement, so any value it might return is discarded. An
            ' exception thrown inside a handler propagates out of showstatelinks to its caller.
            Case "TN"
                tennesseelinks(g)
            Case "VA"
                virginialinks(g)
            Case "VT"
                vermontlinks(g)
            Case "WA"
                washingtonlinks(g)
            Case "WI"
                wisconsinlinks(g)
            Case "WV"
                westvirginialinks(g)
            Case "WY"
                wyominglinks(g)
            ' TX and UT sit after WY, out of alphabetical order. The order of the Case arms has no
            ' effect, because each arm matches a different literal and at most one can run.
            Case "TX"
                ' In the same way as these two late arms, hidelinks clears llblabilene through
                ' llblfortworth after the wyoming-area names, and then llblsaltlakecity and
                ' llblcedarcity after the With block.
                texaslinks(g)
            Case "UT"
                utahlinks(g)
        End Select

    End Sub
    ''' <summary>
    ''' Sets Visible = False on every station link label so only the links of the next chosen state
    ''' end up shown. Setting an already hidden label is harmless, so this can be called any number
    ''' of times. Any new station link label needs its own line here, or it stays visible after the
    ''' state changes.
    ''' </summary>
    Public Sub hidelinks()

        ' These labels are reached through formtoc.frmGeneral, not through Me. They change only on
        ' that instance, whichever form object runs this method.
        With formtoc.frmGeneral
            ' The With target formtoc.frmGeneral is evaluated once when the block starts, and
            ' every dotted line below uses that single reference. If it is Nothing, the first
            ' assignment throws NullReferenceException, and no label in the method gets hidden.
            .llblanchorage.Visible = False
            .llblannette.Visible = False
            .llblbarrow.Visible = False
            .llblbethel.Visible = False
            .llblbettles.Visible = False
            .llblbigdelta.Visible = False
            .llblcoldbay.Visible = False
            .llblfairbanks.Visible = False
            .llblgulkana.Visible = False
            .llblkingsalmon.Visible = False
            .llblkodiak.Visible = False
            .llblkotzebue.Visible = False
            .llblmcgrath.Visible = False
            .llblnome.Visible = False
            .llblstpaul.Visible = False
            .llbltalkeetna.Visible = False
            .llblyakutat.Visible = False
            ' Each line stands alone and none reads another label's state, so the lines can be
            ' reordered freely. Only completeness matters.
            .llblbirmingham.Visible = False
            .llblhuntsville.Visible = False
            .llblmobile.Visible = False
            .llblmontgomery.Visible = False
            .llblfortsmith.Visible = False
            .llbllittlerock.Visible = False
            .llblflagstaff.Visible = False
            .llblphoenix.Visible = False
            .llblprescott.Visible = False
            .llbltucson.Visible = False
            ' Setting Visible to False on a WinForms control stops it from being drawn or clicked.
            ' The control and its Text remain, so other code can still read them.
            .llblarcata.Visible = False
            .llblbakersfield.Visible = False
            .llbldaggett.Visible = False
            .llblfresno.Visible = False
            .llbllongbeach.Visible = False
            .llbllosangeles.Visible = False
            .llblsacramento.Visible = False
            .llblsandiego.Visible = False
            .llblsanfrancisco.Visible = False
            .llblsantamaria.Visible = False
            .llblalamosa.Visible = False
            .llblboulder.Visible = False
            .llblcoloradosprings.Visible = False
            .llbleagle.Visible = False
            .llblgrandjunction.Visible = False
            .llblpueblo.Visible = False
            .llblbridgeport.Visible = False
            .llblhartford.Visible = False
            ' llblwilmington here and llblwilmingtonnc further down are separate controls. Hiding
            ' one leaves the other unchanged, so both lines are needed.
            .llblwilmington.Visible = False
            .llbldaytonabeach.Visible = False
            .llbljacksonville.Visible = False
            .llblkeywest.Visible = False
            .llblmiami.Visible = False
            .llbltallahassee.Visible = False
            .llbltampa.Visible = False
            .llblwestpalmbeach.Visible = False
            .llblathens.Visible = False
            .llblatlanta.Visible = False
            .llblaugusta.Visible = False
            ' llblcolumbus and llblcolumbia each have a suffixed partner later in the list,
            ' llblcolumbusoh and llblcolumbiasc. A name without a suffix does not stand for the
            ' whole pair.
            .llblcolumbus.Visible = False
            .llblmacon.Visible = False
            .llblsavannah.Visible = False
            .llblhilo.Visible = False
            .llblhonolulu.Visible = False
            .llblkahului.Visible = False
            .llbllihue.Visible = False
            .llblsiouxcity.Visible = False
            .llblwaterloo.Visible = False
            .llbldesmoines.Visible = False
            .llblmasoncity.Visible = False
            .llblames.Visible = False
            ' Some names carry a state suffix (burlingtonia, springfieldmo, rochesterny,
            ' columbusoh, portlandor and others) to keep apart labels for cities that share a
            ' name. Both labels of each pair appear in this list and need hiding.
            .llblburlingtonia.Visible = False
            .llblcedarrapids.Visible = False
            .llbldavenport.Visible = False
            .llblboise.Visible = False
            .llblpocatello.Visible = False
            .llblchicago.Visible = False
            .llblmoline.Visible = False
            .llblpeoria.Visible = False
            .llblrockford.Visible = False
            .llblspringfield.Visible = False
            .llblevansville.Visible = False
            .llblfortwayne.Visible = False
            .llblindianapolis.Visible = False
            .llblsouthbend.Visible = False
            .llbldodgecity.Visible = False
            .llblgoodland.Visible = False
            .llbltopeka.Visible = False
            .llblwichita.Visible = False
            .llblcovington.Visible = False
            .llbllexington.Visible = False
            .llbllouisville.Visible = False
            .llblbatonrouge.Visible = False
            ' Visible is assigned directly here. For a control this has the same effect as calling
            ' Hide(), which also sets Visible to False.
            .llbllakecharles.Visible = False
            .llblneworleans.Visible = False
            .llblshreveport.Visible = False
            .llblboston.Visible = False
            .llblworcester.Visible = False
            .llblbaltimore.Visible = False
            .llblcaribou.Visible = False
            .llblportland.Visible = False
            .llblalpena.Visible = False
            .llbldetroit.Visible = False
            .llblflint.Visible = False
            .llblgrandrapids.Visible = False
            .llblhoughton.Visible = False
            .llbllansing.Visible = False
            .llblmuskegon.Visible = False
            .llblsaultstemarie.Visible = False
            .llbltraversecity.Visible = False
            .llblduluth.Visible = False
            .llblintlfalls.Visible = False
            .llblminneapolis.Visible = False
            .llblrochester.Visible = False
            .llblsaintcloud.Visible = False
            .llblcolumbia.Visible = False
            .llblkansascity.Visible = False
            .llblspringfieldmo.Visible = False
            .llblstlouis.Visible = False
            ' llblJackson differs from the other names only in letter case. Visual Basic
            ' identifiers ignore case, so it binds to the same control whether written llblJackson
            ' or llbljackson.
            .llblJackson.Visible = False
            .llblmeridian.Visible = False
            .llblbillings.Visible = False
            .llblcutbank.Visible = False
            .llblglasgow.Visible = False
            .llblgreatfalls.Visible = False
            .llblhelena.Visible = False
            .llblkalispell.Visible = False
            .llbllewistown.Visible = False
            .llblmilescity.Visible = False
            .llblmissoula.Visible = False
            .llblasheville.Visible = False
            .llblcapehatteras.Visible = False
            .llblcharlotte.Visible = False
            .llblgreensboro.Visible = False
            .llblraleigh.Visible = False
            .llblwilmingtonnc.Visible = False
            .llblbismarck.Visible = False
            .llblfargo.Visible = False
            .llblminot.Visible = False
            .llblgrandisland.Visible = False
            ' llblnorfolk and llblnorfolkva, which comes later, are two separate controls.
            ' Dropping either line leaves that label showing after a state change.
            .llblnorfolk.Visible = False
            .llblnorthplatte.Visible = False
            .llblomaha.Visible = False
            .llblscottsbluff.Visible = False
            .llblconcord.Visible = False
            .llblalbuquerque.Visible = False
            .llbltucumcari.Visible = False
            .llblatlanticcity.Visible = False
            .llblnewark.Visible = False
            .llblelko.Visible = False
            .llblely.Visible = False
            .llbllasvegas.Visible = False
            .llblreno.Visible = False
            .llbltonopah.Visible = False
            .llblwinnemucca.Visible = False
            ' The list follows no single sort from top to bottom, so search for a label name
            ' before adding it. Assigning Visible twice to the same control is harmless, but a
            ' missing line is not.
            .llblalbany.Visible = False
            .llblbinghamton.Visible = False
            .llblbuffalo.Visible = False
            .llblmassena.Visible = False
            .llblnewyorkcity.Visible = False
            .llblrochesterny.Visible = False
            .llblsyracuse.Visible = False
            .llblakron.Visible = False
            .llblcleveland.Visible = False
            .llblcolumbusoh.Visible = False
            .llbldayton.Visible = False
            .llblmansfield.Visible = False
            .llbltoledo.Visible = False
            .llblyoungstown.Visible = False
            .llbloklahomacity.Visible = False
            .llbltulsa.Visible = False
            .llblastoria.Visible = False
            .llblburns.Visible = False
            .llbleugene.Visible = False
            .llblmedford.Visible = False
            .llblnorthbend.Visible = False
            .llblpendleton.Visible = False
            .llblportlandor.Visible = False
            .llblredmond.Visible = False
            .llblsalem.Visible = False
            .llblallentown.Visible = False
            .llblbradford.Visible = False
            .llblerie.Visible = False
            .llblharrisburg.Visible = False
            .llblphiladelphia.Visible = False
            .llblpittsburgh.Visible = False
            .llblwilkesbarre.Visible = False
            .llblwilliamsport.Visible = False
            ' llblguam and llblsanjuan are cleared along with the rest, so they too start hidden
            ' before showstatelinks runs for the next code.
            .llblguam.Visible = False
            .llblsanjuan.Visible = False
            .llblprovidence.Visible = False
            ' llblcharleston and llblcharlestonwv, a few lines below, are also distinct controls
            ' that each need their own line.
            .llblcharleston.Visible = False
            .llblcolumbiasc.Visible = False
            .llblgreenville.Visible = False
            .llblhuron.Visible = False
            .llblpierre.Visible = False
            .llblrapidcity.Visible = False
            .llblsiouxfalls.Visible = False
            .llblbristol.Visible = False
            .llblchattanooga.Visible = False
            .llblknoxville.Visible = False
            .llblmemphis.Visible = False
            .llblnashville.Visible = False
            .llbllynchburg.Visible = False
            .llblnorfolkva.Visible = False
            .llblrichmond.Visible = False
            .llblroanoke.Visible = False
            .llblsterling.Visible = False
            .llblburlington.Visible = False
            .llblolympia.Visible = False
            .llblquillayute.Visible = False
            .llblseattle.Visible = False
            .llblspokane.Visible = False
            .llblyakima.Visible = False
            .llbleauclaire.Visible = False
            .llblgreenbay.Visible = False
            .llbllacrosse.Visible = False
            .llblmadison.Visible = False
            .llblmilwaukee.Visible = False
            .llblcharlestonwv.Visible = False
            .llblelkins.Visible = False
            .llblhuntington.Visible = False
            .llblcasper.Visible = False
            .llblcheyenne.Visible = False
            .llbllander.Visible = False
            .llblrocksprings.Visible = False
            .llblsheridan.Visible = False
            .llblabilene.Visible = False
            .llblamarillo.Visible = False
            .llblaustin.Visible = False
            .llblbrownsville.Visible = False
            .llblcorpuschristi.Visible = False
            .llblelpaso.Visible = False
            .llblhouston.Visible = False
            .llbllubbock.Visible = False
            .llbllufkin.Visible = False
            .llblmidland.Visible = False
            .llblportarthur.Visible = False
            .llblsanangelo.Visible = False
            .llblsanantonio.Visible = False
            .llblvictoria.Visible = False
            .llblwaco.Visible = False
            .llblwichitafalls.Visible = False
            ' llblfortworth is the last label reached through formtoc.frmGeneral. A label added
            ' after End With would be set on Me instead of on that form.
            .llblfortworth.Visible = False

        End With

        ' These two labels are set on the current instance rather than inside the With block on
        ' formtoc.frmGeneral.
        llblsaltlakecity.Visible = False
        ' For every label to end up hidden on one form, this method must run on the
        ' formtoc.frmGeneral instance itself. Only then do the With block and these two lines act
        ' on the same form.
        llblcedarcity.Visible = False

    End Sub
  
End Class
