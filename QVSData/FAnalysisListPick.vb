''' <summary>
''' A dialog for picking analysis options for a quake list: a period scheme, the date format of
''' incoming data, an energy unit and a first date. The Load handler fills the three combo boxes
''' with display text paired with integer codes, or with plain unit names, and selects defaults. The
''' read-only properties then turn the current selections back into those codes or strings for the
''' caller. Read the properties only after Load has run, because until then the combos are empty and
''' SelectedItem is Nothing.
''' </summary>
Public Class FAnalysisListPick

    ''' <summary>Read only property for in-files period (1-n) describing the sort to be undergone.</summary>
    ReadOnly Property AnalysisPeriod() As Integer
        Get
            ' The new instance is replaced at once by the selected item. The selected item must
            ' therefore convert to TI, although the Load handler fills this combo with TTTI
            ' records.
            Dim mTmprec As New QVSConfiguration.CfgLists.TI 'local list record

            mTmprec = cboPeriod.SelectedItem
            ' Returns the code stored with the chosen entry, for example "Week (Grouped)" gives 2
            ' and "Rolling 52 Weeks (by Week)" gives 102. Codes 1 to 6 are the grouped periods;
            ' 101 to 103, 201 to 202, 301 to 303 and 401 to 404 are the rolling families.
            Return mTmprec.ItemData

        End Get
    End Property

    ''' <summary>Read only property for the scale factor (1st character only) for the energy of quakes.</summary>
    ReadOnly Property ScaleFactor() As String
        Get
            Dim mStr As String

            ' The items in this combo are plain strings, so ToString gives back the unit name
            ' unchanged.
            mStr = cboScaleFactor.SelectedItem.ToString()

            ' Keeps the first letter only, for example "Megajoules" gives "M". The six units
            ' loaded start with six different letters (K, M, G, T, P, E), so one character is
            ' enough to tell them apart.
            Return mStr.Substring(0, 1)

        End Get
    End Property

    ''' <summary>Read Only Property for datetime of first date of a blank year.</summary>
    ReadOnly Property FirstDate() As String
        Get

            ' The picker value is formatted as year-month-day, and the time part is dropped. For
            ' example, 31 October 1947 gives "1947-10-31".
            Return dtpFirstDate.Value.ToString("yyyy-MM-dd")

        End Get
    End Property

    ''' <summary>Read only property for the incoming date format.</summary>
    ReadOnly Property IncomingDateFormat() As Integer
        Get
            Dim mTmprec As New QVSConfiguration.CfgLists.TI 'local list record

            ' Same conversion as in AnalysisPeriod; this combo holds TI records directly.
            mTmprec = cboDateFormat.SelectedItem
            Return mTmprec.ItemData

        End Get
    End Property


    ''' <summary>
    ''' Runs once when the form loads. The defaults here are set by position, so reordering the Add
    ''' calls changes which entry each property returns before the user makes a choice.
    ''' </summary>
    Private Sub FAnalysisListPick_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'put the items in the combo boxes
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Day (Grouped)", "All quakes in each day grouped with a slot for each day", 1))
        ' Each TTTI entry holds a label, a longer description and the code that AnalysisPeriod
        ' returns.
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Week (Grouped)", "All quakes in each week grouped with a slot for each week", 2))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("28 Days (Grouped)", "All quakes in each 28 day period (approximates lunar months) grouped with a slot for each 28 days", 3))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Month (Grouped)", "All quakes in each calendar month grouped with a slot for each month", 4))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Quarter (Grouped)", "All quakes in each calendar quarter grouped with a slot for each quarter", 5))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Year (Grouped)", "All quakes in each calendar year grouped with a slot for each year", 6))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling 52 Weeks (by Day)", "52 weeks of data rolled forwards each day", 101))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling 52 Weeks (by Week)", "52 weeks of data rolled forwards each week", 102))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling 52 Weeks (by 28 Days)", "52 weeks of data rolled forwards each 28 days", 103))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling 28 days (by Day)", "28 days of data rolled forwards daily", 201))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling 28 (grouped by 7 days)", "28 days of data rolled forwards every 7 days", 202))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling Qtr (grouped by Day)", "A calendar quarter of data rolled forwards each day", 301))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling Qtr (grouped by Week)", "A calendar quarter of data rolled forwards each week", 302))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling Qtr (grouped by Month)", "A calendar quarter of data rolled forwards each month", 303))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling Year (grouped by Day)", "A calendar year of data rolled forwards each day", 401))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling Year (grouped by Week)", "A calendar year of data rolled forwards each week (52 weeks only)", 402))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling Year (grouped by Month)", "A calendar year of data rolled forwards by calendar month", 403))
        cboPeriod.Items.Add(New QVSConfiguration.CfgLists.TTTI("Rolling Year (grouped by Quarter)", "A calendar year of data rolled forwards by calendar quarter", 404))
        ' Index 0 is "Day (Grouped)", so AnalysisPeriod returns 1 unless the user changes it.
        cboPeriod.SelectedIndex = 0

        ' The first two entries use the codes 10000 and 20000, kept well above the real format
        ' codes. In the rest of the list, the tens digit follows the region: 2 for US, 3 for
        ' Asian, 4 for European. The hundreds digit follows the separator: 0 for slashes, 1 for
        ' dashes, 2 for spaces, 3 for none. A final 1 marks two-digit years. For example,
        ' "European Y2 dashes" is 141.
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("<Custom date format>", 10000))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("<Determine from file>", 20000))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Asian dashes (1947-10-31)", 130))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Asian No sep (19471031)", 330))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Asian slashes (1947/10/31)", 30))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Asian spaces (1947 10 31)", 230))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Asian text (1947 October 31)", 640))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Asian Y2 dashes (47-10-31)", 131))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Asian Y2 No sep (471031)", 331))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Asian Y2 slashes (47/10/31)", 31))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Asian Y2 spaces (47 10 31)", 231))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("DB Full (31-10-1947T12:00:00.000)", 720))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("European dashes (31-10-1947)", 140))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("European No sep (31101947)", 340))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("European slashes (31/10/1947)", 40))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("European spaces (31 10 1947)", 240))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("European Y2 dashes (31-10-47)", 141))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("European Y2 No sep (311047)", 341))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("European Y2 slashes (31/10/47)", 41))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("European Y2 spaces (31 10 47)", 241))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Genealogy full (31 Oct 1749)", 500))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Genealogy long full (31 October 1749)", 510))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("Genealogy part (Oct 1749)", 520))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("US dashes (10-31-1947)", 120))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("US No sep (10311947)", 320))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("US slashes (10/31/1947)", 20))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("US spaces slashes (10 31 1947)", 220))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("US Y2 dashes (10-31-47)", 121))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("US Y2 No sep (103147)", 321))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("US Y2 slashes (10/31/47)", 21))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("US Y2 spaces (10 31 47)", 221))
        cboDateFormat.Items.Add(New QVSConfiguration.CfgLists.TI("US/Europe text (October 31, 1947)", 620))

        ' Index 2 is the third entry added, "Asian dashes (1947-10-31)", so IncomingDateFormat
        ' returns 130 by default. This matches the text that FirstDate produces.
        cboDateFormat.SelectedIndex = 2

        ' These names are what ScaleFactor cuts down to their first letter.
        cboScaleFactor.Items.Add("Kilojoules")
        cboScaleFactor.Items.Add("Megajoules")
        cboScaleFactor.Items.Add("Gigajoules")
        cboScaleFactor.Items.Add("Terajoules")
        cboScaleFactor.Items.Add("Petajoules")
        cboScaleFactor.Items.Add("Exajoules")
        ' Index 1 is "Megajoules", so ScaleFactor returns "M" by default.
        cboScaleFactor.SelectedIndex = 1

        ' Today carries a midnight time, so FirstDate starts out as the current date in
        ' year-month-day form.
        dtpFirstDate.Value = Today


    End Sub

End Class
