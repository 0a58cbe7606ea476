' Shows one city's label control for a location string made of a state code, a comma, a space and
' a city name. Each method covers the cities of one state. When its argument equals one of its
' case labels, it sets Visible to True on the matching control of the form instance reached
' through formtoc.frmGeneral. The methods share only those controls and need no call order. A
' string that matches no case, including one meant for another state's method, changes nothing.
' None of them ever sets Visible to False, so a label shown here stays shown until other code
' hides it.
Option Explicit On

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports GeneralMatrix.General
Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles the seventeen Texas keys. For example, g = "TX, Fort Worth" passes the sixteen
    ''' earlier cases and shows llblfortworth, while "TX, Dallas" has no case and leaves every label
    ''' as it was.
    ''' </summary>
    Sub texaslinks(ByVal g As String)

        ' A Nothing string compares equal to an empty string in Visual Basic, and no case here is
        ' empty, so a Nothing argument shows nothing.
        Select Case g

            Case "TX, Abilene"
                ' The target is formtoc.frmGeneral, not Me, so the label appears on that instance
                ' even when this method is called on some other formGeneral object.
                formtoc.frmGeneral.llblabilene.Visible = True
            Case "TX, Amarillo"
                formtoc.frmGeneral.llblamarillo.Visible = True
            Case "TX, Austin"
                formtoc.frmGeneral.llblaustin.Visible = True
            Case "TX, Brownsville"
                formtoc.frmGeneral.llblbrownsville.Visible = True
            Case "TX, Corpus Christi"
                formtoc.frmGeneral.llblcorpuschristi.Visible = True
            Case "TX, El Paso"
                formtoc.frmGeneral.llblelpaso.Visible = True
            Case "TX, Houston"
                formtoc.frmGeneral.llblhouston.Visible = True
            Case "TX, Lubbock"
                formtoc.frmGeneral.llbllubbock.Visible = True
            Case "TX, Lufkin"
                formtoc.frmGeneral.llbllufkin.Visible = True
            Case "TX, Midland"
                formtoc.frmGeneral.llblmidland.Visible = True
            Case "TX, Port Arthur"
                formtoc.frmGeneral.llblportarthur.Visible = True
            Case "TX, San Angelo"
                formtoc.frmGeneral.llblsanangelo.Visible = True
            Case "TX, San Antonio"
                formtoc.frmGeneral.llblsanantonio.Visible = True
            Case "TX, Victoria"
                formtoc.frmGeneral.llblvictoria.Visible = True
            Case "TX, Waco"
                formtoc.frmGeneral.llblwaco.Visible = True
            Case "TX, Wichita Falls"
                formtoc.frmGeneral.llblwichitafalls.Visible = True
            Case "TX, Fort Worth"
                formtoc.frmGeneral.llblfortworth.Visible = True


        End Select

    End Sub
    ''' <summary>
    ''' Only two Utah keys exist. The key must read "UT, Salt Lake" even though the control is
    ''' llblsaltlakecity, so "UT, Salt Lake City" matches nothing.
    ''' </summary>
    Sub utahlinks(ByVal g As String)

        Select Case g

            Case "UT, Salt Lake"
                formtoc.frmGeneral.llblsaltlakecity.Visible = True
            Case "UT, Cedar City"
                formtoc.frmGeneral.llblcedarcity.Visible = True
        End Select

    End Sub
    ''' <summary>
    ''' The four Alabama keys follow the same pattern. One call shows at most one label, because
    ''' Select Case runs only the first matching branch.
    ''' </summary>
    Sub alabamalinks(ByVal g As String)

        Select Case g

            Case "AL, Birmingham"
                formtoc.frmGeneral.llblbirmingham.Visible = True
            Case "AL, Huntsville"
                formtoc.frmGeneral.llblhuntsville.Visible = True
            Case "AL, Mobile"
                formtoc.frmGeneral.llblmobile.Visible = True
            Case "AL, Montgomery"
                formtoc.frmGeneral.llblmontgomery.Visible = True


        End Select

    End Sub
    ''' <summary>
    ''' With seventeen Alaska keys, this method and texaslinks have the most cases in this group.
    ''' </summary>
    Sub alaskalinks(ByVal g As String)

        Select Case g

            Case "AK, Anchorage"
                formtoc.frmGeneral.llblanchorage.Visible = True
            Case "AK, Annette"
                formtoc.frmGeneral.llblannette.Visible = True
            Case "AK, Barrow"
                formtoc.frmGeneral.llblbarrow.Visible = True
            Case "AK, Bethel"
                formtoc.frmGeneral.llblbethel.Visible = True
            Case "AK, Bettles"
                formtoc.frmGeneral.llblbettles.Visible = True
            Case "AK, Big Delta"
                formtoc.frmGeneral.llblbigdelta.Visible = True
            Case "AK, Cold Bay"
                formtoc.frmGeneral.llblcoldbay.Visible = True
            Case "AK, Fairbanks"
                formtoc.frmGeneral.llblfairbanks.Visible = True
            Case "AK, Gulkana"
                formtoc.frmGeneral.llblgulkana.Visible = True
            Case "AK, King Salmon"
                formtoc.frmGeneral.llblkingsalmon.Visible = True
            Case "AK, Kodiak"
                formtoc.frmGeneral.llblkodiak.Visible = True
            Case "AK, Kotzebue"
                formtoc.frmGeneral.llblkotzebue.Visible = True
            Case "AK, McGrath"
                formtoc.frmGeneral.llblmcgrath.Visible = True
            Case "AK, Nome"
                formtoc.frmGeneral.llblnome.Visible = True
            ' The key uses the short form "AK, St Paul Is". A longer spelling of the island name
            ' finds no case.
            Case "AK, St Paul Is"
                formtoc.frmGeneral.llblstpaul.Visible = True
            Case "AK, Talkeetna"
                formtoc.frmGeneral.llbltalkeetna.Visible = True
            Case "AK, Yakutat"
                formtoc.frmGeneral.llblyakutat.Visible = True


        End Select

    End Sub
    ''' <summary>
    ''' Arkansas has two keys. Passing "AR, Fort Smith" to texaslinks would do nothing, because each
    ''' method tests only its own state prefix.
    ''' </summary>
    Sub arkansaslinks(ByVal g As String)

        Select Case g

            Case "AR, Fort Smith"
                formtoc.frmGeneral.llblfortsmith.Visible = True
            Case "AR, Little Rock"
                formtoc.frmGeneral.llbllittlerock.Visible = True

        End Select

    End Sub
    ''' <summary>
    ''' Handles the four Arizona cities in the same way.
    ''' </summary>
    Sub arizonalinks(ByVal g As String)

        Select Case g

            Case "AZ, Flagstaff"
                formtoc.frmGeneral.llblflagstaff.Visible = True
            Case "AZ, Phoenix"
                formtoc.frmGeneral.llblphoenix.Visible = True
            Case "AZ, Prescott"
                formtoc.frmGeneral.llblprescott.Visible = True
            Case "AZ, Tucson"
                formtoc.frmGeneral.llbltucson.Visible = True

        End Select

    End Sub
    ''' <summary>
    ''' Handles ten California keys. "CA, Long Beach" and "CA, Los Angeles" are separate cases with
    ''' separate labels, so each must be passed on its own.
    ''' </summary>
    Sub californialinks(ByVal g As String)

        Select Case g

            Case "CA, Arcata"
                formtoc.frmGeneral.llblarcata.Visible = True
            Case "CA, Bakersfield"
                formtoc.frmGeneral.llblbakersfield.Visible = True
            Case "CA, Daggett"
                formtoc.frmGeneral.llbldaggett.Visible = True
            Case "CA, Fresno"
                formtoc.frmGeneral.llblfresno.Visible = True
            Case "CA, Long Beach"
                formtoc.frmGeneral.llbllongbeach.Visible = True
            Case "CA, Los Angeles"
                formtoc.frmGeneral.llbllosangeles.Visible = True
            Case "CA, Sacramento"
                formtoc.frmGeneral.llblsacramento.Visible = True
            Case "CA, San Diego"
                formtoc.frmGeneral.llblsandiego.Visible = True
            Case "CA, San Francisco"
                formtoc.frmGeneral.llblsanfrancisco.Visible = True
            Case "CA, Santa Maria"
                formtoc.frmGeneral.llblsantamaria.Visible = True


        End Select

    End Sub
    ''' <summary>
    ''' Handles six Colorado keys.
    ''' </summary>
    Sub coloradolinks(ByVal g As String)

        Select Case g

            Case "CO, Alamosa"
                formtoc.frmGeneral.llblalamosa.Visible = True
            Case "CO, Boulder"
                formtoc.frmGeneral.llblboulder.Visible = True
            ' The key keeps the shortened "Sprgs" while the control is named llblcoloradosprings.
            ' Callers must pass the shortened text.
            Case "CO, Colorado Sprgs"
                formtoc.frmGeneral.llblcoloradosprings.Visible = True
            Case "CO, Eagle"
                formtoc.frmGeneral.llbleagle.Visible = True
            Case "CO, Grand Junction"
                formtoc.frmGeneral.llblgrandjunction.Visible = True
            Case "CO, Pueblo"
                formtoc.frmGeneral.llblpueblo.Visible = True

        End Select

    End Sub
    ''' <summary>
    ''' Handles the two Connecticut keys.
    ''' </summary>
    Sub connecticutlinks(ByVal g As String)

        Select Case g

            Case "CT, Bridgeport"
                formtoc.frmGeneral.llblbridgeport.Visible = True
            Case "CT, Hartford"
                formtoc.frmGeneral.llblhartford.Visible = True

        End Select

    End Sub
    ''' <summary>
    ''' Delaware has a single key. Any other string, including "DE, Dover", falls through the Select
    ''' without effect.
    ''' </summary>
    Sub delawarelinks(ByVal g As String)

        Select Case g

            Case "DE, Wilmington"
                formtoc.frmGeneral.llblwilmington.Visible = True

        End Select

    End Sub
    ''' <summary>
    ''' Handles seven Florida keys.
    ''' </summary>
    Sub floridalinks(ByVal g As String)

        Select Case g

            Case "FL, Daytona Beach"
                formtoc.frmGeneral.llbldaytonabeach.Visible = True
            Case "FL, Jacksonville"
                formtoc.frmGeneral.llbljacksonville.Visible = True
            Case "FL, Key West"
                formtoc.frmGeneral.llblkeywest.Visible = True
            Case "FL, Miami"
                formtoc.frmGeneral.llblmiami.Visible = True
            Case "FL, Tallahassee"
                formtoc.frmGeneral.llbltallahassee.Visible = True
            Case "FL, Tampa"
                formtoc.frmGeneral.llbltampa.Visible = True
            Case "FL, West Palm Beach"
                formtoc.frmGeneral.llblwestpalmbeach.Visible = True


        End Select

    End Sub
    ''' <summary>
    ''' Handles six Georgia keys. The blank line after the Athens branch does not change matching.
    ''' </summary>
    Sub georgialinks(ByVal g As String)

        Select Case g

            Case "GA, Athens"
                formtoc.frmGeneral.llblathens.Visible = True

            Case "GA, Atlanta"
                formtoc.frmGeneral.llblatlanta.Visible = True
            Case "GA, Augusta"
                formtoc.frmGeneral.llblaugusta.Visible = True
            Case "GA, Columbus"
                formtoc.frmGeneral.llblcolumbus.Visible = True
            Case "GA, Macon"
                formtoc.frmGeneral.llblmacon.Visible = True
            Case "GA, Savannah"
                formtoc.frmGeneral.llblsavannah.Visible = True


        End Select

    End Sub
    ''' <summary>
    ''' Handles the four Hawaii keys.
    ''' </summary>
    Sub hawaiilinks(ByVal g As String)

        Select Case g

            Case "HI, Hilo"
                formtoc.frmGeneral.llblhilo.Visible = True
            Case "HI, Honolulu"
                formtoc.frmGeneral.llblhonolulu.Visible = True
            Case "HI, Kahului"
                formtoc.frmGeneral.llblkahului.Visible = True
            Case "HI, Lihue"
                formtoc.frmGeneral.llbllihue.Visible = True

        End Select

    End Sub
    ''' <summary>
    ''' Handles eight Iowa keys. Unlike most methods here, they are not in alphabetical order, but
    ''' order has no effect, because each key appears only once.
    ''' </summary>
    Sub iowalinks(ByVal g As String)

        Select Case g

            Case "IA, Sioux City"
                formtoc.frmGeneral.llblsiouxcity.Visible = True
            Case "IA, Waterloo"
                formtoc.frmGeneral.llblwaterloo.Visible = True
            Case "IA, Des Moines"
                formtoc.frmGeneral.llbldesmoines.Visible = True
            Case "IA, Mason City"
                formtoc.frmGeneral.llblmasoncity.Visible = True
            Case "IA, Davenport"
                formtoc.frmGeneral.llbldavenport.Visible = True
            Case "IA, Burlington"
                ' The control name adds "ia" after the city, so "IA, Burlington" shows
                ' llblburlingtonia rather than a control named only after the city.
                formtoc.frmGeneral.llblburlingtonia.Visible = True
            Case "IA, Cedar Rapids"
                formtoc.frmGeneral.llblcedarrapids.Visible = True
            Case "IA, Ames"
                formtoc.frmGeneral.llblames.Visible = True


        End Select

    End Sub
    ''' <summary>
    ''' Handles the two Idaho keys.
    ''' </summary>
    Sub idaholinks(ByVal g As String)

        Select Case g

            Case "ID, Boise"
                formtoc.frmGeneral.llblboise.Visible = True
            Case "ID, Pocatello"
                formtoc.frmGeneral.llblpocatello.Visible = True

        End Select

    End Sub
    ''' <summary>
    ''' Handles five Illinois keys.
    ''' </summary>
    Sub illinoislinks(ByVal g As String)

        Select Case g

            Case "IL, Chicago"
                formtoc.frmGeneral.llblchicago.Visible = True
            Case "IL, Moline"
                formtoc.frmGeneral.llblmoline.Visible = True
            Case "IL, Peoria"
                formtoc.frmGeneral.llblpeoria.Visible = True
            Case "IL, Rockford"
                formtoc.frmGeneral.llblrockford.Visible = True
            ' Because the state prefix is part of the key, only "IL, Springfield" reaches
            ' llblspringfield. A Springfield key with another prefix would have to be handled by
            ' that state's method.
            Case "IL, Springfield"
                formtoc.frmGeneral.llblspringfield.Visible = True


        End Select

    End Sub
    ''' <summary>
    ''' Handles four Indiana keys.
    ''' </summary>
    Sub indianalinks(ByVal g As String)

        Select Case g

            Case "IN, Evansville"
                formtoc.frmGeneral.llblevansville.Visible = True

            Case "IN, Fort Wayne"
                formtoc.frmGeneral.llblfortwayne.Visible = True
            Case "IN, Indianapolis"
                formtoc.frmGeneral.llblindianapolis.Visible = True
            Case "IN, South Bend"
                formtoc.frmGeneral.llblsouthbend.Visible = True


        End Select

    End Sub
    ''' <summary>
    ''' Handles the four Kansas keys. As in every method above, a match only sets Visible to True,
    ''' and calling it again with the same key leaves the label visible.
    ''' </summary>
    Sub kansaslinks(ByVal g As String)

        Select Case g

            Case "KS, Dodge City"
                formtoc.frmGeneral.llbldodgecity.Visible = True
            Case "KS, Goodland"
                formtoc.frmGeneral.llblgoodland.Visible = True
            Case "KS, Topeka"
                formtoc.frmGeneral.llbltopeka.Visible = True
            Case "KS, Wichita"
                formtoc.frmGeneral.llblwichita.Visible = True
        End Select

    End Sub
End Class
