' Checks typed text as a possibly negative number, and saves and loads the start-up default values
' in defaultvalues.dat. checktextallownegative reads the text one character at a time and returns
' True when the text should be rejected. loaddefaultvalues either reads the file section by
' section or, when the file is missing, creates it by calling the createdefaultfile routines in
' one fixed order, each adding lines to one shared StreamWriter. The file is plain text with one
' value per line and a marker line at the top, which reading checks before anything else, so
' reading and writing depend on the same section order.
Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form

    'This file contains declarations of subs and variables used as inputs and outputs

    'default value file variables
    'formpavementdimensionsinput
    'formdeckdimensionsinput
    'formmixtureproportioninputs
    'formmixtureproportioninputs
    'formrectangularcolumninput
    'formrectangularfootinginput
    'formpartiallysubmerged
    'formTshapedcapinput
    'formrectangularcapinput
    'formcircularcolumninput

    Public Function checktextallownegative(ByVal txt As Object) As Boolean
        ' Counts the decimal points found in the scan; a count above one rejects the text after
        ' the loop.
        Dim numdecimal As Integer = 0
        ' The result is a rejection flag: True means the text is not an acceptable number, and
        ' False means it passes. It starts False, and no later step sets it back to False.
        checktextallownegative = False
        'to check valid input
        Dim numnegative As Integer = 0
        ' Empty text is rejected, and so is a lone decimal point, because neither can be read as a
        ' number.
        If txt = "" Then
            checktextallownegative = True
        ElseIf Mid(txt, 1, 1) = "." And Len(txt) = 1 Then
            checktextallownegative = True
        Else
            ' Every character is checked and the loop never stops early. Listed letters and
            ' symbols reject the text at once, while minus signs and decimal points are only
            ' counted and judged after the loop. Characters not listed, such as digits or a space,
            ' leave the flag as it is.
            For k = 1 To Len(txt)
                Select Case Mid(txt, k, 1)
                    Case "a" : checktextallownegative = True
                    Case "A" : checktextallownegative = True
                    Case "b" : checktextallownegative = True
                    Case "B" : checktextallownegative = True
                    Case "c" : checktextallownegative = True
                    Case "C" : checktextallownegative = True
                    Case "d" : checktextallownegative = True
                    Case "D" : checktextallownegative = True
                    Case "e" : checktextallownegative = True
                    Case "E" : checktextallownegative = True
                    Case "f" : checktextallownegative = True
                    Case "F" : checktextallownegative = True
                    Case "g" : checktextallownegative = True
                    Case "G" : checktextallownegative = True
                    Case "h" : checktextallownegative = True
                    Case "H" : checktextallownegative = True
                    Case "i" : checktextallownegative = True
                    Case "I" : checktextallownegative = True
                    Case "j" : checktextallownegative = True
                    Case "J" : checktextallownegative = True
                    Case "k" : checktextallownegative = True
                    Case "K" : checktextallownegative = True
                    Case "l" : checktextallownegative = True
                    Case "L" : checktextallownegative = True
                    Case "m" : checktextallownegative = True
                    Case "M" : checktextallownegative = True
                    Case "n" : checktextallownegative = True
                    Case "N" : checktextallownegative = True
                    Case "o" : checktextallownegative = True
                    Case "O" : checktextallownegative = True
                    Case "p" : checktextallownegative = True
                    Case "P" : checktextallownegative = True
                    Case "q" : checktextallownegative = True
                    Case "Q" : checktextallownegative = True
                    Case "r" : checktextallownegative = True
                    Case "R" : checktextallownegative = True
                    Case "s" : checktextallownegative = True
                    Case "S" : checktextallownegative = True
                    Case "t" : checktextallownegative = True
                    Case "T" : checktextallownegative = True
                    Case "u" : checktextallownegative = True
                    Case "U" : checktextallownegative = True
                    Case "v" : checktextallownegative = True
                    Case "V" : checktextallownegative = True
                    Case "w" : checktextallownegative = True
                    Case "W" : checktextallownegative = True
                    Case "x" : checktextallownegative = True
                    Case "X" : checktextallownegative = True
                    Case "y" : checktextallownegative = True
                    Case "Y" : checktextallownegative = True
                    Case "z" : checktextallownegative = True
                    Case "Z" : checktextallownegative = True
                    Case "!" : checktextallownegative = True
                    Case "@" : checktextallownegative = True
                    Case "#" : checktextallownegative = True
                    Case "$" : checktextallownegative = True
                    Case "%" : checktextallownegative = True
                    Case "^" : checktextallownegative = True
                    Case "&" : checktextallownegative = True
                    Case "*" : checktextallownegative = True
                    Case "(" : checktextallownegative = True
                    Case ")" : checktextallownegative = True
                    Case "_" : checktextallownegative = True
                    Case "-" : numnegative += 1
                    Case "=" : checktextallownegative = True
                    Case "+" : checktextallownegative = True
                    Case "[" : checktextallownegative = True
                    Case "}" : checktextallownegative = True
                    Case "{" : checktextallownegative = True
                    Case "]" : checktextallownegative = True
                    Case "\" : checktextallownegative = True
                    Case "|" : checktextallownegative = True
                    Case ";" : checktextallownegative = True
                    Case ":" : checktextallownegative = True
                    Case "'" : checktextallownegative = True
                    Case "," : checktextallownegative = True
                    Case "<" : checktextallownegative = True
                    Case ">" : checktextallownegative = True
                    Case "/" : checktextallownegative = True
                    Case "?" : checktextallownegative = True
                    Case "`" : checktextallownegative = True
                    Case "~" : checktextallownegative = True
                    Case "." : numdecimal += 1
                End Select
            Next
        End If
        ' Worked example: in "1.2.3" numdecimal reaches 2, so the text is rejected here. In "-3.5"
        ' the counts are one minus sign and one point, so it reaches the minus-sign check with the
        ' flag still False and passes.
        If numdecimal > 1 Then
            checktextallownegative = True
        End If
        ' One leading minus sign in otherwise valid text longer than one character, other than
        ' "-.", keeps the result as it is, so "-3" stays valid.
        If numnegative = 1 And checktextallownegative = False And Len(txt) > 1 And Mid(txt, 1, 1) = "-" And txt <> "-." Then
        ElseIf numnegative > 1 Then
            ' Two or more minus signs are rejected wherever they stand, as in "--4" or "-4-". A
            ' single minus sign that is not first, as in "3-", falls through to the next branch
            ' and is rejected there.
            checktextallownegative = True
        ElseIf numnegative = 1 Then
            ' A minus sign on its own, with only a decimal point, or not in first place is invalid.
            checktextallownegative = True
        End If
    End Function

    ''' <summary>
    ''' Loads the start-up defaults from defaultvalues.dat in the application start-up folder. When
    ''' that file does not exist, it writes the file from the def values held in memory, so a later
    ''' start can read them back.
    ''' </summary>
    Public Sub loaddefaultvalues()
        ' An IOException or an UnauthorizedAccessException, such as a locked file or a folder
        ' without write access, is caught and ignored. Start-up then goes on with the def values
        ' already in memory, and no message is shown.
        Try
        ' filename is not a local variable here, so the path stored in it remains after this call
        ' ends.
        filename = formtoc.frmGeneral.appstartuppath & "\defaultvalues.dat"
        If System.IO.File.Exists(filename) = True Then
            Dim objReader As New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim objsrReader As New System.IO.StreamReader(objReader)
            Dim filecontent As String
            ' Only the first line is read here. It must equal the marker line that
            ' createdefaultfilegeneral writes first; if it does not, no section is read, the def
            ' values keep their current contents, and the file is left as it is.
            filecontent = objsrReader.ReadLine()
            If filecontent = "This is a ELVOTRA default value file" Then
                ' Every reader gets the same FileStream and StreamReader, so each one carries on
                ' from the line where the previous one stopped. The fifteen sections are read in
                ' the same order as they are written in the Else branch below, and moving or
                ' resizing a section on only one side would shift every later value.
                readdefaultvaluesgeneral(objReader, objsrReader)
                readdefaultvaluesmembershape(objReader, objsrReader)
                readdefaultvaluesdeckdimensions(objReader, objsrReader)
                readdefaultvaluespavementdimensions(objReader, objsrReader)
                readdefaultmixtureproportions(objReader, objsrReader)
                readdefaultcementproperties(objReader, objsrReader)
                readdefaultconstructioninputs(objReader, objsrReader)
                readdefaultaci211inputs(objReader, objsrReader)
                readdefaultprecastpanelmixtureproportions(objReader, objsrReader)
                readdefaultprecastpanelaci211inputs(objReader, objsrReader)
                readdefaultmaterialtemperatures(objReader, objsrReader)
                readdefaultmaterialproperties(objReader, objsrReader)
                readdefaultmechanicalproperties(objReader, objsrReader)
                readdefaultenvironment(objReader, objsrReader)
                readdefaultcorrosioninputs(objReader, objsrReader)
            End If
            objReader.Close()
            objsrReader.Close()
        Else
            ' CreateText opens a new text file, and every writer below adds to this one
            ' StreamWriter in turn. The first writer puts the marker line at the top, which is the
            ' line the read branch checks.
            Dim sr As System.IO.StreamWriter = System.IO.File.CreateText(filename)
            createdefaultfilegeneral(filename, sr)
            createdefaultfilemembershape(filename, sr)
            createdefaultfiledeckdimensions(filename, sr)
            createdefaultfilepavementdimensions(filename, sr)
            createdefaultfilemixtureproportions(filename, sr)
            createdefaultfilecementproperties(filename, sr)
            createdefaultfileconstructioninputs(filename, sr)
            createdefaultfileaci211inputs(filename, sr)
            createdefaultfileprecastpanelmixtureproportions(filename, sr)
            createdefaultfileprecastpanelaci211inputs(filename, sr)
            createdefaultfilematerialtemperatures(filename, sr)
            createdefaultfilematerialproperties(formtoc.frmGeneral.filename, sr)
            createdefaultfilemechanicalproperties(formtoc.frmGeneral.filename, sr)
            createdefaultfileenvironment(filename, sr)
            createdefaultfilecorrosioninputs(filename, sr)
            ' Closing the writer flushes the buffered lines to the file, so the file may be
            ' incomplete until this call runs.
            sr.Close()
        End If
        Catch e As System.IO.IOException
        Catch ex As UnauthorizedAccessException

        End Try
    End Sub

    ''' <summary>
    ''' Writes the marker line and then twelve general settings, thirteen lines in all: the unit
    ''' choices, the chloride units, location, duration, reliability and the two time values, in
    ''' this order.
    ''' </summary>
    Public Sub createdefaultfilegeneral(ByVal filename As String, ByVal sr As System.IO.StreamWriter)
        sr.WriteLine("This is a ELVOTRA default value file")
        ' WriteLine writes the text form of each value, whatever its field type, so a Boolean
        ' becomes True or False. No names are written, so only a value's position in the file ties
        ' it to its field.
        sr.WriteLine(formtoc.frmGeneral.defunitlength)
        sr.WriteLine(formtoc.frmGeneral.defunitweight)
        sr.WriteLine(formtoc.frmGeneral.defunittype)
        sr.WriteLine(formtoc.frmGeneral.defunitdegree)
        sr.WriteLine(formtoc.frmGeneral.defunitH)
        sr.WriteLine(formtoc.frmGeneral.defunitF)
        sr.WriteLine(formtoc.frmGeneral.deffrmgeneralcbochlorideunits)
        sr.WriteLine(formtoc.frmGeneral.deflocation)
        sr.WriteLine(formtoc.frmGeneral.defduration)
        sr.WriteLine(formtoc.frmGeneral.defreliability)
        sr.WriteLine(formtoc.frmGeneral.deftime)
        sr.WriteLine(formtoc.frmGeneral.defnudlifecycletime)
    End Sub
    ''' <summary>
    ''' Writes thirty lines: the five shape and choice values first, then the default inputs for
    ''' each member form in the groups marked by the comments below. Adding or removing a line here
    ''' moves every value that follows it in the file, including the later sections.
    ''' </summary>
    Public Sub createdefaultfilemembershape(ByVal filename As String, ByVal sr As System.IO.StreamWriter)
        sr.WriteLine(formtoc.frmGeneral.defsurrounded)
        sr.WriteLine(formtoc.frmGeneral.defChoice)
        sr.WriteLine(formtoc.frmGeneral.defbridgedeckchoice)
        sr.WriteLine(formtoc.frmGeneral.defprecastchoice)
        sr.WriteLine(formtoc.frmGeneral.defpavementchoice)
        'formrectangularcolumninput
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularcolumnchksubmergedChecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularcolumnrectcolwidth)
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularcolumnrectcoldepth)
        'formrectangularfootinginput
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularfootingchksoilChecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularfootingchksubmergedChecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularfootingrectfootwidth)
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularfootingrectfootdepth)
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularfootingrectfootlength)
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularfootingnumberdimensions)
        'formpartiallysubmerged
        sr.WriteLine(formtoc.frmGeneral.deffrmpartiallysubmergedchksoilChecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmpartiallysubmergedpartsubwidth)
        sr.WriteLine(formtoc.frmGeneral.deffrmpartiallysubmergedpartsubdepth)
        sr.WriteLine(formtoc.frmGeneral.deffrmpartiallysubmergedpartsubwaterdepth)
        sr.WriteLine(formtoc.frmGeneral.deffrmpartiallysubmergedpartsublength)
        sr.WriteLine(formtoc.frmGeneral.deffrmpartiallysubmergedpartsubnumberdimensions)
        'formTshapedcapinput
        sr.WriteLine(formtoc.frmGeneral.deffrmTshapedcapTshapewidth)
        sr.WriteLine(formtoc.frmGeneral.deffrmTshapedcapTshapeheight)
        sr.WriteLine(formtoc.frmGeneral.deffrmTshapedcapTshapeseatheight)
        sr.WriteLine(formtoc.frmGeneral.deffrmTshapedcapTshapetopwidth)
        'formrectangularcapinput
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularcaprectcapwidth)
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularcaprectcapdepth)
        sr.WriteLine(formtoc.frmGeneral.deffrmrectangularcapchkdolphin)
        'formcircularcolumninput
        sr.WriteLine(formtoc.frmGeneral.deffrmcircularcolumnchksubmergedChecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmcircularcolumnchksoilchecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmcircularcolumncirccolumndiameter)
    End Sub
    ''' <summary>
    ''' Writes the seven deck dimension lines. Unlike the general, member shape and mixture writers,
    ''' these values come from the instance this method runs on and not through formtoc.frmGeneral,
    ''' so they match the other sections only when the method runs on that same form.
    ''' </summary>
    Public Sub createdefaultfiledeckdimensions(ByVal filename As String, ByVal sr As System.IO.StreamWriter)
        sr.WriteLine(deffrmdeckdimensionsnuddeckthickness)
        sr.WriteLine(deffrmdeckdimensionsnudtopcover)
        sr.WriteLine(deffrmdeckdimensionsnudmatssteel)
        sr.WriteLine(deffrmdeckdimensionscastinplacenudbottomcover)
        sr.WriteLine(deffrmdeckdimensionsprecastnudbottomcover)
        sr.WriteLine(deffrmdeckdimensionschkprecastpanel)
        sr.WriteLine(deffrmdeckdimensionsnudpanelthickness)
    End Sub

    ''' <summary>
    ''' Writes the seven pavement lines, taken from the current instance like the deck values: the
    ''' pavement thickness, the first subbase thickness, type and check value, the second subbase
    ''' type and thickness, and then the subgrade choice.
    ''' </summary>
    Public Sub createdefaultfilepavementdimensions(ByVal filename As String, ByVal sr As System.IO.StreamWriter)
        sr.WriteLine(deffrmpavementdimensionspavementthickness)
        sr.WriteLine(deffrmpavementdimensionssubbase1thickness)
        sr.WriteLine(deffrmpavementdimensionscbosubbase1type)
        sr.WriteLine(deffrmpavementdimensionschksubbase1)
        sr.WriteLine(deffrmpavementdimensionscbosubbase2type)
        sr.WriteLine(deffrmpavementdimensionsnudsubbase2thickness)
        sr.WriteLine(deffrmpavementdimensionscbosubbgrade)
    End Sub
    ''' <summary>
    ''' Writes twenty-seven mixture lines through formtoc.frmGeneral: ten content values, the classc
    ''' and classf CaO values, the classc, classf and slag check values, three slag composition
    ''' values, the silica fume and uffa check values, and finally the seven admixture check values
    ''' from lowrange to sra.
    ''' </summary>
    Public Sub createdefaultfilemixtureproportions(ByVal filename As String, ByVal sr As System.IO.StreamWriter)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputscementcontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputswatercontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputscoarseaggregatecontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsfineaggregatecontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsaircontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsclassccontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsclassfcontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsslagcontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputssilicafumecontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsultrafinecontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsclasscCaO)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsclassfCaO)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsclasscchecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsclassfchecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsslagchecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsslagalkalicontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsslagcalciumoxidecontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsslagaluminacontent)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputssilicafumechecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputsuffachecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputschklowrangeChecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputschkmidrangeChecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputschkhighrangeChecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputschkretarderChecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputschkacceleratorChecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputschkdcichecked)
        sr.WriteLine(formtoc.frmGeneral.deffrmmixtureproportioninputschksrachecked)
    End Sub

End Class
