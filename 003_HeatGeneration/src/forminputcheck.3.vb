Partial Public Class forminputcheck
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Adds one row per mixture ingredient with its value and the unit-weight label, and flags
    ''' values outside the range for the chosen unit system. Cementitious supplements appear only
    ''' when their box is checked. The SI ranges are: cement and water 100 to 1200, supplements 0 to
    ''' 1200, aggregates 100 to 4000. The IP ranges are: cement and water from 59.32764, supplements
    ''' from 0, both up to about 711.93, and aggregates 59.32764 to 2373.
    ''' </summary>
    Public Sub listmixtureexceptchemicals()
        'Cement
        ListView1.Items.Add("Cement Content", c)
        ' The second argument of Items.Add is an image index, not a position, and rows always
        ' append at the end. So the row just added sits at c - 1 only while every Add is followed
        ' by c = c + 1.
        ListView1.Items(c - 1).SubItems.Add(frmmixtureproportioninputs.cementcontent)
        ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
        ' Any unittype other than 1 is treated as IP, and only 1 selects SI. The tests are strict,
        ' so a value equal to a limit, such as 59.32764 or 711.93, is not flagged.
        If frmGeneral.unittype <> 1 Then 'IP units
            If frmmixtureproportioninputs.cementcontent < 59.32764 Or frmmixtureproportioninputs.cementcontent > 711.93 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        Else    'SI units
            If frmmixtureproportioninputs.cementcontent < 100 Or frmmixtureproportioninputs.cementcontent > 1200 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        End If
        ' Advance only after both subitems are on this row. If this step is skipped, the next
        ' row's subitems land on this row.
        c = c + 1
        'Class C fly ash
        If frmmixtureproportioninputs.cboclassc.Checked = True Then
            ' c advances only inside the If, so an unchecked material leaves no row and no gap in
            ' the numbering.
            ListView1.Items.Add("C Fly Ash Content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmixtureproportioninputs.classccontent)
            ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
            If frmGeneral.unittype <> 1 Then 'IP units
                ' The lower limit is 0 for supplementary materials, so zero content passes and
                ' only a negative value is flagged.
                If frmmixtureproportioninputs.classccontent < 0 Or frmmixtureproportioninputs.classccontent > 711.93 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            Else    'SI units
                If frmmixtureproportioninputs.classccontent < 0 Or frmmixtureproportioninputs.classccontent > 1200 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            End If
            c = c + 1
        End If
        'Class F fly ash
        If frmmixtureproportioninputs.cboclassf.Checked = True Then
            ListView1.Items.Add("F Fly Ash Content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmixtureproportioninputs.classfcontent)
            ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
            If frmGeneral.unittype <> 1 Then 'IP units
                If frmmixtureproportioninputs.classfcontent < 0 Or frmmixtureproportioninputs.classfcontent > 711.93 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            Else    'SI units
                If frmmixtureproportioninputs.classfcontent < 0 Or frmmixtureproportioninputs.classfcontent > 1200 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            End If
            c = c + 1
        End If
        'Slag
        If frmmixtureproportioninputs.cboslag.Checked = True Then
            ListView1.Items.Add("Slag Content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmixtureproportioninputs.slagcontent)
            ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
            If frmGeneral.unittype <> 1 Then 'IP units
                If frmmixtureproportioninputs.slagcontent < 0 Or frmmixtureproportioninputs.slagcontent > 711.93 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            Else    'SI units
                If frmmixtureproportioninputs.slagcontent < 0 Or frmmixtureproportioninputs.slagcontent > 1200 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            End If
            c = c + 1
        End If
        'Silica fume
        If frmmixtureproportioninputs.cbosilicafume.Checked Then
            ListView1.Items.Add("Silica Fume Content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmixtureproportioninputs.silicafumecontent)
            ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
            If frmGeneral.unittype <> 1 Then 'IP units
                If frmmixtureproportioninputs.silicafumecontent < 0 Or frmmixtureproportioninputs.silicafumecontent > 711.93 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            Else    'SI units
                If frmmixtureproportioninputs.silicafumecontent < 0 Or frmmixtureproportioninputs.silicafumecontent > 1200 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            End If
            c = c + 1
        End If
        'Ultra fine fly ash
        If frmmixtureproportioninputs.chkultrafine.Checked Then
            ListView1.Items.Add("Ultra Fine Fly Ash Content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmixtureproportioninputs.ultrafinecontent)
            ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
            If frmGeneral.unittype <> 1 Then 'IP units
                If frmmixtureproportioninputs.ultrafinecontent < 0 Or frmmixtureproportioninputs.ultrafinecontent > 711.93 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            Else    'SI units
                If frmmixtureproportioninputs.ultrafinecontent < 0 Or frmmixtureproportioninputs.ultrafinecontent > 1200 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            End If
            c = c + 1
        End If
        'Water
        ListView1.Items.Add("Water Content", c)
        ListView1.Items(c - 1).SubItems.Add(frmmixtureproportioninputs.watercontent)
        ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
        If frmGeneral.unittype <> 1 Then 'IP units
            ' The IP upper limit for water is 711.9317, not the 711.93 used on the cement row. A
            ' value of 711.931 passes here but is flagged as cement content.
            If frmmixtureproportioninputs.watercontent < 59.32764 Or frmmixtureproportioninputs.watercontent > 711.9317 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        Else    'SI units
            If frmmixtureproportioninputs.watercontent < 100 Or frmmixtureproportioninputs.watercontent > 1200 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        End If
        c = c + 1
        'Coarse aggregate
        ListView1.Items.Add("Coarse Aggregate Content", c)
        ListView1.Items(c - 1).SubItems.Add(frmmixtureproportioninputs.coarseaggregatecontent)
        ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
        If frmGeneral.unittype <> 1 Then 'IP units
            ' Aggregates get a wider band than the binder rows: up to 2373 in IP and 4000 in SI,
            ' with the same lower limits as cement.
            If frmmixtureproportioninputs.coarseaggregatecontent < 59.32764 Or frmmixtureproportioninputs.coarseaggregatecontent > 2373 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        Else    'SI units
            If frmmixtureproportioninputs.coarseaggregatecontent < 100 Or frmmixtureproportioninputs.coarseaggregatecontent > 4000 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        End If
        c = c + 1
        'fine aggregate
        ListView1.Items.Add("Fine Aggregate Content", c)
        ListView1.Items(c - 1).SubItems.Add(frmmixtureproportioninputs.fineaggregatecontent)
        ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
        If frmGeneral.unittype <> 1 Then 'IP units
            If frmmixtureproportioninputs.fineaggregatecontent < 59.32764 Or frmmixtureproportioninputs.fineaggregatecontent > 2373 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        Else    'SI units
            If frmmixtureproportioninputs.fineaggregatecontent < 100 Or frmmixtureproportioninputs.fineaggregatecontent > 4000 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        End If
        c = c + 1
        'air content
        ListView1.Items.Add("Air Content", c)
        ListView1.Items(c - 1).SubItems.Add(frmmixtureproportioninputs.aircontent)
        ListView1.Items(c - 1).SubItems.Add("%")
        ' Air is entered in percent, so one range of 0 to 10 serves both unit systems and no unit
        ' test is made.
        If frmmixtureproportioninputs.aircontent < 0 Or frmmixtureproportioninputs.aircontent > 10 Then
            'list in questionable values
            questionablevalue(1, 1)
        End If
        ' This is an exact comparison with the stored default, so any difference at all, even 0.1,
        ' leaves the row unmarked. A value can be marked both questionable and default.
        If frmmixtureproportioninputs.aircontent = frmGeneral.deffrmmixtureproportioninputsaircontent Then
            'list in default values
            defaultvalue(1, 1)
        End If
        c = c + 1
    End Sub
    ''' <summary>
    ''' Adds label rows only: one row per checked admixture, in a fixed order, each with a single
    ''' text subitem. There is no value, unit, range check or default marking.
    ''' </summary>
    Public Sub listmixturechemicals()
        'if user selected low range wr
        If frmmixtureproportioninputs.chklowrange.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture ASTM C494", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Type A, NRWR")
            ' Each checked box adds exactly one row, so c moves by one per box and by zero when
            ' none is checked.
            c = c + 1
        End If
        'if user selected mid range wr
        If frmmixtureproportioninputs.chkmidrange.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Mid-Range WR")
            c = c + 1
        End If
        'if user selected high range wr
        If frmmixtureproportioninputs.chkhighrange.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture ASTM C494", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Type F, HRWR")
            c = c + 1
        End If
        If frmmixtureproportioninputs.chkpchrwr.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture ASTM C494", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Type F, PCHRWR")
            c = c + 1
        End If
        If frmmixtureproportioninputs.chkretarder.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture ASTM C494", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Type B, Retarder")
            c = c + 1
        End If
        If frmmixtureproportioninputs.chkaccelerator.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture ASTM C494", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Type C, Accelerator")
            c = c + 1
        End If
        If frmmixtureproportioninputs.chkdci.Checked Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Corrosion Inhibitor")
            c = c + 1
        End If
        If frmmixtureproportioninputs.chksra.Checked Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Shrinkage Reducing Admixture")
            c = c + 1
        End If
    End Sub
    ''' <summary>
    ''' Mirrors listmixtureexceptchemicals row for row, with the same labels and ranges, but reads
    ''' the precast-panel form. Change both together to keep the two lists alike.
    ''' </summary>
    Public Sub listpanelmixtureexceptchemicals()
        'Cement
        ListView1.Items.Add("Cement Content", c)
        ListView1.Items(c - 1).SubItems.Add(frmprecastpanelmixproportions.cementcontent)
        ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
        If frmGeneral.unittype <> 1 Then 'IP units
            If frmprecastpanelmixproportions.cementcontent < 59.32764 Or frmprecastpanelmixproportions.cementcontent > 711.93 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        Else    'SI units
            If frmprecastpanelmixproportions.cementcontent < 100 Or frmprecastpanelmixproportions.cementcontent > 1200 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        End If
        c = c + 1
        'Class C fly ash
        If frmprecastpanelmixproportions.cboclassc.Checked = True Then
            ListView1.Items.Add("C Fly Ash Content", c)
            ListView1.Items(c - 1).SubItems.Add(frmprecastpanelmixproportions.classccontent)
            ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
            If frmGeneral.unittype <> 1 Then 'IP units
                If frmprecastpanelmixproportions.classccontent < 0 Or frmprecastpanelmixproportions.classccontent > 711.93 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            Else    'SI units
                If frmprecastpanelmixproportions.classccontent < 0 Or frmprecastpanelmixproportions.classccontent > 1200 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            End If
            c = c + 1
        End If
        'Class F fly ash
        If frmprecastpanelmixproportions.cboclassf.Checked = True Then
            ListView1.Items.Add("F Fly Ash Content", c)
            ListView1.Items(c - 1).SubItems.Add(frmprecastpanelmixproportions.classfcontent)
            ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
            If frmGeneral.unittype <> 1 Then 'IP units
                If frmprecastpanelmixproportions.classfcontent < 0 Or frmprecastpanelmixproportions.classfcontent > 711.93 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            Else    'SI units
                If frmprecastpanelmixproportions.classfcontent < 0 Or frmprecastpanelmixproportions.classfcontent > 1200 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            End If
            c = c + 1
        End If
        'Slag
        If frmprecastpanelmixproportions.cboslag.Checked = True Then
            ListView1.Items.Add("Slag Content", c)
            ListView1.Items(c - 1).SubItems.Add(frmprecastpanelmixproportions.slagcontent)
            ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
            If frmGeneral.unittype <> 1 Then 'IP units
                If frmprecastpanelmixproportions.slagcontent < 0 Or frmprecastpanelmixproportions.slagcontent > 711.93 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            Else    'SI units
                If frmprecastpanelmixproportions.slagcontent < 0 Or frmprecastpanelmixproportions.slagcontent > 1200 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            End If
            c = c + 1
        End If
        'Silica fume
        If frmprecastpanelmixproportions.cbosilicafume.Checked Then
            ListView1.Items.Add("Silica Fume Content", c)
            ListView1.Items(c - 1).SubItems.Add(frmprecastpanelmixproportions.silicafumecontent)
            ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
            If frmGeneral.unittype <> 1 Then 'IP units
                If frmprecastpanelmixproportions.silicafumecontent < 0 Or frmprecastpanelmixproportions.silicafumecontent > 711.93 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            Else    'SI units
                If frmprecastpanelmixproportions.silicafumecontent < 0 Or frmprecastpanelmixproportions.silicafumecontent > 1200 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            End If
            c = c + 1
        End If
        'Ultra fine fly ash
        If frmprecastpanelmixproportions.chkultrafine.Checked Then
            ListView1.Items.Add("Ultra Fine Fly Ash Content", c)
            ListView1.Items(c - 1).SubItems.Add(frmprecastpanelmixproportions.ultrafinecontent)
            ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
            If frmGeneral.unittype <> 1 Then 'IP units
                If frmprecastpanelmixproportions.ultrafinecontent < 0 Or frmprecastpanelmixproportions.ultrafinecontent > 711.93 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            Else    'SI units
                If frmprecastpanelmixproportions.ultrafinecontent < 0 Or frmprecastpanelmixproportions.ultrafinecontent > 1200 Then
                    'list in questionable values
                    questionablevalue(1, 1)
                End If
            End If
            c = c + 1
        End If
        'Water
        ListView1.Items.Add("Water Content", c)
        ListView1.Items(c - 1).SubItems.Add(frmprecastpanelmixproportions.watercontent)
        ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
        If frmGeneral.unittype <> 1 Then 'IP units
            If frmprecastpanelmixproportions.watercontent < 59.32764 Or frmprecastpanelmixproportions.watercontent > 711.9317 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        Else    'SI units
            If frmprecastpanelmixproportions.watercontent < 100 Or frmprecastpanelmixproportions.watercontent > 1200 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        End If
        c = c + 1
        'Coarse aggregate
        ListView1.Items.Add("Coarse Aggregate Content", c)
        ListView1.Items(c - 1).SubItems.Add(frmprecastpanelmixproportions.coarseaggregatecontent)
        ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
        If frmGeneral.unittype <> 1 Then 'IP units
            If frmprecastpanelmixproportions.coarseaggregatecontent < 59.32764 Or frmprecastpanelmixproportions.coarseaggregatecontent > 2373 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        Else    'SI units
            If frmprecastpanelmixproportions.coarseaggregatecontent < 100 Or frmprecastpanelmixproportions.coarseaggregatecontent > 4000 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        End If
        c = c + 1
        'fine aggregate
        ListView1.Items.Add("Fine Aggregate Content", c)
        ListView1.Items(c - 1).SubItems.Add(frmprecastpanelmixproportions.fineaggregatecontent)
        ListView1.Items(c - 1).SubItems.Add(frmGeneral.unitweight)
        If frmGeneral.unittype <> 1 Then 'IP units
            If frmprecastpanelmixproportions.fineaggregatecontent < 59.32764 Or frmprecastpanelmixproportions.fineaggregatecontent > 2373 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        Else    'SI units
            If frmprecastpanelmixproportions.fineaggregatecontent < 100 Or frmprecastpanelmixproportions.fineaggregatecontent > 4000 Then
                'list in questionable values
                questionablevalue(1, 1)
            End If
        End If
        c = c + 1
        'air content
        ListView1.Items.Add("Air Content", c)
        ListView1.Items(c - 1).SubItems.Add(frmprecastpanelmixproportions.aircontent)
        ListView1.Items(c - 1).SubItems.Add("%")
        If frmprecastpanelmixproportions.aircontent < 0 Or frmprecastpanelmixproportions.aircontent > 10 Then
            'list in questionable values
            questionablevalue(1, 1)
        End If
        ' The panel air value is compared with the panel form's own default, not the regular
        ' mixture default.
        If frmprecastpanelmixproportions.aircontent = frmGeneral.deffrmprecastpanelmixproportionsaircontent Then
            'list in default values
            defaultvalue(1, 1)
        End If
        c = c + 1
    End Sub
    ''' <summary>
    ''' Mirrors listmixturechemicals for the precast-panel form, with the same labels and order.
    ''' </summary>
    Public Sub listpanelmixturechemicals()
        'if user selected low range wr
        If frmprecastpanelmixproportions.chklowrange.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture ASTM C494", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Type A, NRWR")
            c = c + 1
        End If
        'if user selected mid range wr
        If frmprecastpanelmixproportions.chkmidrange.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Mid-Range WR")
            c = c + 1
        End If
        'if user selected high range wr
        If frmprecastpanelmixproportions.chkhighrange.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture ASTM C494", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Type F, HRWR")
            c = c + 1
        End If
        If frmprecastpanelmixproportions.chkpchrwr.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture ASTM C494", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Type F, PCHRWR")
            c = c + 1
        End If
        If frmprecastpanelmixproportions.chkretarder.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture ASTM C494", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Type B, Retarder")
            c = c + 1
        End If
        If frmprecastpanelmixproportions.chkaccelerator.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture ASTM C494", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Type C, Accelerator")
            c = c + 1
        End If
        If frmprecastpanelmixproportions.chkdci.Checked Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Corrosion Inhibitor")
            c = c + 1
        End If
        If frmprecastpanelmixproportions.chksra.Checked Then
            'list in input check form
            ListView1.Items.Add("Chemical Admixture", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Shrinkage Reducing Admixture")
            c = c + 1
        End If
    End Sub
    ''' <summary>
    ''' Appends the material section to whatever rows are already listed. The order is: a blank
    ''' separator, a bold underlined header, the cement type, cement chemistry, hydration
    ''' parameters, then the aggregate rows.
    ''' </summary>
    Public Sub listmaterialprop()
        Dim arr() As String
        ' arr(1) is the second space-separated word of the cement type, so "Type I" shows as "I".
        ' The combo text needs at least one space, or arr(1) throws IndexOutOfRangeException.
        arr = Split(frmmaterialinputs.cbocementtype.Text, " ")
        '1. Material Properties
        '---------------------------------------------------------------------
        'add blank row in input check form
        ListView1.Items.Add("", c)
        c = c + 1
        'list in input check form
        ListView1.Items.Add("Material Properties", c)
        'add bold format and underline for appropriate text
        ListView1.Items(c - 1).Font = New Font(ListView1.Font, ListView1.Font.Style Or FontStyle.Bold Or FontStyle.Underline)
        ' The header font combines the list's current style with bold and underline. It is set
        ' before c moves on, because after that c - 1 no longer points at the header.
        c = c + 1
        'list in input check form
        ListView1.Items.Add("Cement Type", c)
        'list in input check form
        ListView1.Items(c - 1).SubItems.Add(arr(1))
        ' The default test uses the full combo text, while the row shows only the second word.
        If frmmaterialinputs.cbocementtype.Text = frmGeneral.deffrmmaterialinputscbocementtypeText Then
            'list default values
            defaultvalue(1, 1)
        End If
        c = c + 1
        'if the default cement chemistry values are used then list in the input check form
        If frmmaterialinputs.cbomanualcement.Checked = False Then
            'list in input check form
            ListView1.Items.Add("Cement Chemistry Values", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Default")
            'list in default values
            defaultvalue(1, 1)
            ' c advances only in this branch. The Else branch calls listcementchemistryvalues
            ' without advancing c in this method, so the row count after it depends on that call.
            c = c + 1
        Else
            'list cement chemistry values in input check form
            listcementchemistryvalues()
        End If
        'if the default hydration parameter values are used then list in the input check form
        If frmmaterialinputs.cbomanualhydration.Checked = False Then
            'list in input check form
            ListView1.Items.Add("Hydration Parameter Values", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add("Default")
            'list in default values
            defaultvalue(1, 1)
            ' The same as for cement chemistry: only the default branch advances c here.
            c = c + 1
        Else
            'list hydration parameter values in input check form
            listhydrationparametervalues()
        End If
        'list the aggregate types in input check form
        listaggregatetype()
    End Sub
    ''' <summary>
    ''' Selects on the combo text. Only "1", "2" or "3" coarse types and "1" or "2" fine types add a
    ''' row, and any other text adds nothing. With more than one type, only a count row is shown,
    ''' with no type or default check. The manual CTE, k and Cp values come from Decimal
    ''' NumericUpDown controls, so Math.Round rounds half to even: a CTE of 2.25 shows as 2.2 and
    ''' 2.35 as 2.4. Their unit text comes from the material form labels, not from
    ''' frmGeneral.unitweight.
    ''' </summary>
    Private Sub listaggregatetype()
        Select Case frmmaterialinputs.cbonumcoarseagg.Text
            Case "1"
                'list in input check form
                ListView1.Items.Add("Coarse Agg. type", c)
                'list in input check form
                ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.cbocoarseaggtype.Text)
                If frmmaterialinputs.cbocoarseaggtype.Text = frmGeneral.deffrmmaterialinputscbocoarseaggtypeText Then
                    'list default values
                    defaultvalue(1, 1)
                End If
                ' Only the single-type case compares against the default aggregate type.
                c = c + 1
            Case "2"
                'list in input check form
                ListView1.Items.Add("2 Coarse Aggregate Types", c)
                ' A count row has no subitems, so only c moves here.
                c = c + 1
            Case "3"
                'list in input check form
                ListView1.Items.Add("3 Coarse Aggregate Types", c)
                c = c + 1
        End Select
        Select Case frmmaterialinputs.cbonumfineagg.Text
            Case "1"
                'list in input check form
                ListView1.Items.Add("Fine Agg. type", c)
                'list in input check form
                ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.cbofineaggtype.Text)
                If frmmaterialinputs.cbofineaggtype.Text = frmGeneral.deffrmmaterialinputscbofineaggtypeText Then
                    'list default values
                    defaultvalue(1, 1)
                End If
                c = c + 1
            Case "2"
                'list in input check form
                ListView1.Items.Add("2 Fine Aggregate Types", c)
                c = c + 1
        End Select
        'if user opted to manually input concrete CTE, k, and aggregate Cp
        If frmmaterialinputs.chkmanualCTE.Checked = True Then
            'list in input check form
            ListView1.Items.Add("Concrete CTE", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add(Math.Round(frmmaterialinputs.nudCTE.Value, 1))
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.lblCTEunits.Text)
            ' Three rows are added together only when manual CTE is checked, so c moves by three
            ' or by zero.
            c = c + 1
            'list in input check form
            ListView1.Items.Add("Concrete k", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add(Math.Round(frmmaterialinputs.nudconcretek.Value, 2))
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.lblkunits.Text)
            c = c + 1
            'list in input check form
            ListView1.Items.Add("Combined Aggregate Cp", c)
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add(Math.Round(frmmaterialinputs.nudaggregateCp.Value, 2))
            'list in input check form
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.lblCpunits.Text)
            c = c + 1
        End If
    End Sub
End Class
