' Each method here takes a location string of the form "state code, city", such as "KY,
' Lexington", and makes the matching link label visible. The labels belong to the form instance
' reached through formtoc.frmGeneral. Each method handles only the strings that start with its own
' state code, and a string it does not list changes nothing. No case string appears in more than
' one method, so passing one string to every method here shows at most one label. Nothing here
' sets a label back to hidden, so labels shown by earlier calls stay visible until other code
' hides them.
Imports BYOBServiceInputSets
Imports GeneralMatrix
Imports System.Data.SqlClient
Imports dbAutoTrack.PDFWriter
Imports System.Windows.Forms.DataVisualization
Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The label written is the one on formtoc.frmGeneral, not on Me, so calling this on a
    ''' different formGeneral instance still changes the form held by formtoc. For example, "KY,
    ''' Louisville" shows llbllouisville, while "Louisville" without the state prefix matches no
    ''' case and nothing happens.
    ''' </summary>
    Public Sub kentuckylinks(ByVal g As String)
        Select Case g
            Case "KY, Covington"
                formtoc.frmGeneral.llblcovington.Visible = True
            Case "KY, Lexington"
                formtoc.frmGeneral.llbllexington.Visible = True
            Case "KY, Louisville"
                formtoc.frmGeneral.llbllouisville.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' Each case must match the whole string exactly, including the comma and the single space
    ''' after the state code. "LA, New Orleans" shows llblneworleans, while "LA,New Orleans" falls
    ''' through the Select with no effect.
    ''' </summary>
    Public Sub louisianalinks(ByVal g As String)

        Select Case g

            Case "LA, Baton Rouge"
                formtoc.frmGeneral.llblbatonrouge.Visible = True

            Case "LA, Lake Charles"
                formtoc.frmGeneral.llbllakecharles.Visible = True

            Case "LA, New Orleans"
                formtoc.frmGeneral.llblneworleans.Visible = True

            Case "LA, Shreveport"
                formtoc.frmGeneral.llblshreveport.Visible = True

        End Select

    End Sub

    ''' <summary>
    ''' Only Boston and Worcester are handled. Any other "MA, ..." value, or Nothing, leaves every
    ''' label as it was.
    ''' </summary>
    Public Sub massachusettslinks(ByVal g As String)

        Select Case g
            Case "MA, Boston"
                formtoc.frmGeneral.llblboston.Visible = True

            Case "MA, Worcester"
                formtoc.frmGeneral.llblworcester.Visible = True

        End Select

    End Sub

    ''' <summary>
    ''' This uses the short form "Select" without "Case", which Visual Basic accepts as the same
    ''' statement. Only "MD, Baltimore" has a case.
    ''' </summary>
    Public Sub marylandlinks(ByVal g As String)
        Select g
            Case "MD, Baltimore"
                formtoc.frmGeneral.llblbaltimore.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' "ME, Portland" shows llblportland. The Oregon Portland uses the separate label
    ''' llblportlandor, so the state prefix is what decides which of the two labels appears.
    ''' </summary>
    Public Sub mainelinks(ByVal g As String)

        Select Case g
            Case "ME, Caribou"
                formtoc.frmGeneral.llblcaribou.Visible = True
            Case "ME, Portland"
                formtoc.frmGeneral.llblportland.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' This has nine cases, the largest set in this group along with Montana. Each value maps to
    ''' exactly one label, so the order of the cases does not affect the result.
    ''' </summary>
    Public Sub michiganlinks(ByVal g As String)

        Select Case g
            Case "MI, Alpena"
                formtoc.frmGeneral.llblalpena.Visible = True
            Case "MI, Detroit"
                formtoc.frmGeneral.llbldetroit.Visible = True
            Case "MI, Flint"
                formtoc.frmGeneral.llblflint.Visible = True
            Case "MI, Grand Rapids"
                formtoc.frmGeneral.llblgrandrapids.Visible = True
            Case "MI, Houghton"
                formtoc.frmGeneral.llblhoughton.Visible = True
            Case "MI, Lansing"
                formtoc.frmGeneral.llbllansing.Visible = True
            Case "MI, Muskegon"
                formtoc.frmGeneral.llblmuskegon.Visible = True
            Case "MI, Sault Ste Marie"
                formtoc.frmGeneral.llblsaultstemarie.Visible = True
            Case "MI, Traverse City"
                formtoc.frmGeneral.llbltraversecity.Visible = True

        End Select
    End Sub

    ''' <summary>
    ''' "MN, Rochester" shows llblrochester. The New York city of the same name is handled by
    ''' newyorklinks through llblrochesterny, and passing "MN, Rochester" there does nothing.
    ''' </summary>
    Public Sub minnesotalinks(ByVal g As String)

        Select g

            Case "MN, Duluth"
                formtoc.frmGeneral.llblduluth.Visible = True

            ' The apostrophe is part of the string, so "MN, Intl Falls" without it would not
            ' match.
            Case "MN, Int'l Falls"
                formtoc.frmGeneral.llblintlfalls.Visible = True

            Case "MN, Minneapolis"
                formtoc.frmGeneral.llblminneapolis.Visible = True

            Case "MN, Rochester"
                formtoc.frmGeneral.llblrochester.Visible = True

            Case "MN, Saint Cloud"
                formtoc.frmGeneral.llblsaintcloud.Visible = True

        End Select

    End Sub

    ''' <summary>
    ''' Springfield is shown through llblspringfieldmo, and Columbia through llblcolumbia. The South
    ''' Carolina Columbia uses llblcolumbiasc instead, so both cities can be visible at once without
    ''' sharing a label.
    ''' </summary>
    Public Sub missourilinks(ByVal g As String)

        Select Case g
            Case "MO, Columbia"
                formtoc.frmGeneral.llblcolumbia.Visible = True
            Case "MO, Kansas City"
                formtoc.frmGeneral.llblkansascity.Visible = True
            Case "MO, Springfield"
                formtoc.frmGeneral.llblspringfieldmo.Visible = True
            Case "MO, St Louis"
                formtoc.frmGeneral.llblstlouis.Visible = True

        End Select
    End Sub

    ''' <summary>
    ''' The Jackson label is spelled llblJackson with a capital J. Visual Basic identifiers are not
    ''' case sensitive, so this refers to the same control whatever casing is used.
    ''' </summary>
    Public Sub mississippilinks(ByVal g As String)
        Select Case g
            Case "MS, Jackson"
                formtoc.frmGeneral.llblJackson.Visible = True

            Case "MS, Meridian"
                formtoc.frmGeneral.llblmeridian.Visible = True

        End Select
    End Sub

    ''' <summary>
    ''' This method handles nine Montana cities. Each value sets one label, and a value that is not
    ''' listed falls through silently.
    ''' </summary>
    Public Sub montanalinks(ByVal g As String)

        Select Case g

            Case "MT, Billings"
                formtoc.frmGeneral.llblbillings.Visible = True
            Case "MT, Cut Bank"
                formtoc.frmGeneral.llblcutbank.Visible = True
            Case "MT, Glasgow"
                formtoc.frmGeneral.llblglasgow.Visible = True
            Case "MT, Great Falls"
                formtoc.frmGeneral.llblgreatfalls.Visible = True
            Case "MT, Helena"
                formtoc.frmGeneral.llblhelena.Visible = True
            Case "MT, Kalispell"
                formtoc.frmGeneral.llblkalispell.Visible = True
            Case "MT, Lewistown"
                formtoc.frmGeneral.llbllewistown.Visible = True
            Case "MT, Miles City"
                formtoc.frmGeneral.llblmilescity.Visible = True
            Case "MT, Missoula"
                formtoc.frmGeneral.llblmissoula.Visible = True

        End Select

    End Sub

    ''' <summary>
    ''' Wilmington goes to llblwilmingtonnc, which leaves the plain name free for any other
    ''' Wilmington label on the form.
    ''' </summary>
    Public Sub northcarolinalinks(ByVal g As String)

        Select Case g
            Case "NC, Asheville"
                formtoc.frmGeneral.llblasheville.Visible = True
            Case "NC, Cape Hatteras"
                formtoc.frmGeneral.llblcapehatteras.Visible = True
            Case "NC, Charlotte"
                formtoc.frmGeneral.llblcharlotte.Visible = True
            Case "NC, Greensboro"
                formtoc.frmGeneral.llblgreensboro.Visible = True
            Case "NC, Raleigh"
                formtoc.frmGeneral.llblraleigh.Visible = True
            Case "NC, Wilmington"
                formtoc.frmGeneral.llblwilmingtonnc.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' This handles three North Dakota cities. A value from another state, even one passed here by
    ''' mistake, has no effect because every case carries the "ND, " prefix.
    ''' </summary>
    Public Sub northdakotalinks(ByVal g As String)

        Select Case g
            Case "ND, Bismarck"
                formtoc.frmGeneral.llblbismarck.Visible = True

            Case "ND, Fargo"
                formtoc.frmGeneral.llblfargo.Visible = True

            Case "ND, Minot"
                formtoc.frmGeneral.llblminot.Visible = True

        End Select
        
    End Sub

    ''' <summary>
    ''' This handles five Nebraska cities. "NE, Norfolk" shows llblnorfolk.
    ''' </summary>
    Public Sub nebraskalinks(ByVal g As String)

        Select Case g
            Case "NE, Grand Island"
                formtoc.frmGeneral.llblgrandisland.Visible = True
            Case "NE, Norfolk"
                formtoc.frmGeneral.llblnorfolk.Visible = True
            Case "NE, North Platte"
                formtoc.frmGeneral.llblnorthplatte.Visible = True
            Case "NE, Omaha"
                formtoc.frmGeneral.llblomaha.Visible = True
            Case "NE, Scottsbluff"
                formtoc.frmGeneral.llblscottsbluff.Visible = True
        End Select
        
    End Sub

    ''' <summary>
    ''' Only Concord is listed, so this method shows at most that one label.
    ''' </summary>
    Public Sub newhampshirelinks(ByVal g As String)
        Select g
            Case "NH, Concord"
                formtoc.frmGeneral.llblconcord.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Either Atlantic City or Newark is shown, depending on the value. Any other value leaves the
    ''' labels unchanged.
    ''' </summary>
    Public Sub newjerseylinks(ByVal g As String)
        Select g
            Case "NJ, Atlantic City"
                formtoc.frmGeneral.llblatlanticcity.Visible = True
            Case "NJ, Newark"
                formtoc.frmGeneral.llblnewark.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' This handles Albuquerque and Tucumcari only.
    ''' </summary>
    Public Sub newmexicolinks(ByVal g As String)
        Select g
            Case "NM, Albuquerque"
                formtoc.frmGeneral.llblalbuquerque.Visible = True
            Case "NM, Tucumcari"
                formtoc.frmGeneral.llbltucumcari.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' This handles six Nevada cities, each mapped to its own label.
    ''' </summary>
    Public Sub nevadalinks(ByVal g As String)
        Select Case g
            Case "NV, Elko"
                formtoc.frmGeneral.llblelko.Visible = True
            Case "NV, Ely"
                formtoc.frmGeneral.llblely.Visible = True
            Case "NV, Las Vegas"
                formtoc.frmGeneral.llbllasvegas.Visible = True
            Case "NV, Reno"
                formtoc.frmGeneral.llblreno.Visible = True
            Case "NV, Tonopah"
                formtoc.frmGeneral.llbltonopah.Visible = True
            Case "NV, Winnemucca"
                formtoc.frmGeneral.llblwinnemucca.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' "NY, Rochester" shows llblrochesterny, so it does not reuse the Minnesota label
    ''' llblrochester.
    ''' </summary>
    Public Sub newyorklinks(ByVal g As String)
        Select Case g
            Case "NY, Albany"
                formtoc.frmGeneral.llblalbany.Visible = True
            Case "NY, Binghamton"
                formtoc.frmGeneral.llblbinghamton.Visible = True
            Case "NY, Buffalo"
                formtoc.frmGeneral.llblbuffalo.Visible = True
            Case "NY, Massena"
                formtoc.frmGeneral.llblmassena.Visible = True
            Case "NY, New York City"
                formtoc.frmGeneral.llblnewyorkcity.Visible = True
            Case "NY, Rochester"
                formtoc.frmGeneral.llblrochesterny.Visible = True
            Case "NY, Syracuse"
                formtoc.frmGeneral.llblsyracuse.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Columbus goes to llblcolumbusoh. Each of the other six Ohio cities maps to a label named
    ''' after the city alone.
    ''' </summary>
    Public Sub ohiolinks(ByVal g As String)
        Select Case g
            Case "OH, Akron"
                formtoc.frmGeneral.llblakron.Visible = True
            Case "OH, Cleveland"
                formtoc.frmGeneral.llblcleveland.Visible = True
            Case "OH, Columbus"
                formtoc.frmGeneral.llblcolumbusoh.Visible = True
            Case "OH, Dayton"
                formtoc.frmGeneral.llbldayton.Visible = True
            Case "OH, Mansfield"
                formtoc.frmGeneral.llblmansfield.Visible = True
            Case "OH, Toledo"
                formtoc.frmGeneral.llbltoledo.Visible = True
            Case "OH, Youngstown"
                formtoc.frmGeneral.llblyoungstown.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' This handles Oklahoma City and Tulsa.
    ''' </summary>
    Public Sub oklahomalinks(ByVal g As String)
        Select Case g
            Case "OK, Oklahoma City"
                formtoc.frmGeneral.llbloklahomacity.Visible = True
            Case "OK, Tulsa"
                formtoc.frmGeneral.llbltulsa.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' "OR, Portland" shows llblportlandor, which keeps it apart from the Maine label llblportland.
    ''' </summary>
    Public Sub oregonlinks(ByVal g As String)
        Select Case g
            Case "OR, Astoria"
                formtoc.frmGeneral.llblastoria.Visible = True
            Case "OR, Burns"
                formtoc.frmGeneral.llblburns.Visible = True
            Case "OR, Eugene"
                formtoc.frmGeneral.llbleugene.Visible = True
            Case "OR, Medford"
                formtoc.frmGeneral.llblmedford.Visible = True
            Case "OR, North Bend"
                formtoc.frmGeneral.llblnorthbend.Visible = True
            Case "OR, Pendleton"
                formtoc.frmGeneral.llblpendleton.Visible = True
            Case "OR, Portland"
                formtoc.frmGeneral.llblportlandor.Visible = True
            Case "OR, Redmond"
                formtoc.frmGeneral.llblredmond.Visible = True
            Case "OR, Salem"
                formtoc.frmGeneral.llblsalem.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' The hyphen in "PA, Wilkes-Barre" must be present for the case to match, but the label name
    ''' llblwilkesbarre leaves it out.
    ''' </summary>
    Public Sub pennsylvanialinks(ByVal g As String)
        Select Case g
            Case "PA, Allentown"
                formtoc.frmGeneral.llblallentown.Visible = True
            Case "PA, Bradford"
                formtoc.frmGeneral.llblbradford.Visible = True
            Case "PA, Erie"
                formtoc.frmGeneral.llblerie.Visible = True
            Case "PA, Harrisburg"
                formtoc.frmGeneral.llblharrisburg.Visible = True
            Case "PA, Philadelphia"
                formtoc.frmGeneral.llblphiladelphia.Visible = True
            Case "PA, Pittsburgh"
                formtoc.frmGeneral.llblpittsburgh.Visible = True
            Case "PA, Wilkes-Barre"
                formtoc.frmGeneral.llblwilkesbarre.Visible = True
            Case "PA, Williamsport"
                formtoc.frmGeneral.llblwilliamsport.Visible = True

        End Select
    End Sub

    ''' <summary>
    ''' Guam is matched under the prefix "PI", not a code of its own, so a value such as "GU, Guam"
    ''' would not show llblguam.
    ''' </summary>
    Public Sub guamlinks(ByVal g As String)
        Select Case g
            Case "PI, Guam"
                formtoc.frmGeneral.llblguam.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Only "PR, San Juan" is handled here.
    ''' </summary>
    Public Sub puertoricolinks(ByVal g As String)
        Select Case g
            Case "PR, San Juan"
                formtoc.frmGeneral.llblsanjuan.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Only "RI, Providence" is handled here.
    ''' </summary>
    Public Sub rhodeislandlinks(ByVal g As String)
        Select g
            Case "RI, Providence"
                formtoc.frmGeneral.llblprovidence.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' "SC, Columbia" shows llblcolumbiasc. The Missouri Columbia uses llblcolumbia through
    ''' missourilinks, so each state's value reaches only its own label.
    ''' </summary>
    Public Sub southcarolinalinks(ByVal g As String)

        Select Case g

            Case "SC, Charleston"
                formtoc.frmGeneral.llblcharleston.Visible = True
            Case "SC, Columbia"
                formtoc.frmGeneral.llblcolumbiasc.Visible = True
            Case "SC, Greenville"
                formtoc.frmGeneral.llblgreenville.Visible = True

        End Select

    End Sub

End Class
