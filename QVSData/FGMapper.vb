<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FGMapper
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring each menu item WithEvents lets any method with a Handles clause for it receive its
    ''' Click and other events, and assigning a new object to the field moves those handlers to it.
    ''' cwzMagData2 through cwzMagData5 are each followed by the same four suffixes, Value, Type,
    ''' Stations and Source, so the groups line up item for item.
    ''' </summary>
    Friend WithEvents cwzMagData2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM2Value As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM2Type As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM2Stations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM2Source As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzMagData3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM3Value As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM3Type As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM3Stations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM3Source As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzMagData4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM4Value As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM4Type As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM4Stations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM4Source As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzMagData5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM5Value As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM5Type As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM5Stations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM5Source As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The Revised items run from 1 to 5 in one block, and the Version, Energy and TNT items below
    ''' follow the same 1-to-5 numbering.
    ''' </summary>
    Friend WithEvents cwzM1Revised As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM2Revised As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM3Revised As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM4Revised As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM5Revised As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM1Version As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM2Version As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM3Version As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM4Version As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM5Version As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' When AutoCheck is on, checking a RadioButton clears the other radio buttons in the same
    ''' parent container. Which options exclude each other therefore depends on where each button is
    ''' placed, not on the order of these fields.
    ''' </summary>
    Friend WithEvents optKMZIN As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or shown with Show, so declaring it here does not attach it anywhere.
    ''' </summary>
    Friend WithEvents cmsHtmlCodes As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' optFtab, optStab, optFTtag and optDTtag each come as an HCtxt/FCtxt pair. The two buttons of
    ''' a pair exclude each other only if they share a parent container.
    ''' </summary>
    Friend WithEvents optFtabHCtxt As System.Windows.Forms.RadioButton
    Friend WithEvents optFtabFCtxt As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The chc items are plain menu items whose text and click behaviour are set elsewhere in the
    ''' class; the names alone do not fix what they insert.
    ''' </summary>
    Friend WithEvents chcDescription As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chcHTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chcHTR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chcHTD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chcHBold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chcHUnder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents optStabHCtxt As System.Windows.Forms.RadioButton
    Friend WithEvents optStabFCtxt As System.Windows.Forms.RadioButton
    Friend WithEvents optFTtagHCtxt As System.Windows.Forms.RadioButton
    Friend WithEvents optFTtagFCtxt As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A ToolStripSeparator only divides the items around it visually, so its position in the
    ''' owning strip's Items collection matters, not its place among these fields.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuWhatTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chcHUnorderList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chcHListElement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuUnmap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A Button's Click event fires once per press, and also when the form's AcceptButton or
    ''' CancelButton keys select it.
    ''' </summary>
    Friend WithEvents cmdAbandonShip As System.Windows.Forms.Button
    Friend WithEvents tabGeoArea As System.Windows.Forms.TabPage
    Friend WithEvents optGL As System.Windows.Forms.RadioButton
    Friend WithEvents optFE As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' cboFEGL sits next to the optGL/optFE pair; its list and selected item are set outside these
    ''' declarations.
    ''' </summary>
    Friend WithEvents cboFEGL As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler may touch these controls
    ''' directly. It keeps firing every Interval until Enabled is set False or Stop is called. A
    ''' handler meant to run once has to switch it off itself.
    ''' </summary>
    Friend WithEvents tmrStartup As System.Windows.Forms.Timer
    ''' <summary>
    ''' cmdHelp and cmdPlacesHelp are separate buttons, so each needs its own handler or a Handles
    ''' clause that names both.
    ''' </summary>
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdLatLonLock As System.Windows.Forms.Button
    Friend WithEvents tabPlaces As System.Windows.Forms.TabPage
    Friend WithEvents optFillMissing As System.Windows.Forms.RadioButton
    Friend WithEvents optDoNothing As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optGLNames As System.Windows.Forms.RadioButton
    Friend WithEvents optFENames As System.Windows.Forms.RadioButton
    Friend WithEvents optCreateNFill As System.Windows.Forms.RadioButton
    Friend WithEvents optOverwrite As System.Windows.Forms.RadioButton
    Friend WithEvents cmdPlacesHelp As System.Windows.Forms.Button
    ''' <summary>
    ''' The order of pages in tctrlDoc.TabPages sets the order of the tabs on screen and the numbers
    ''' that SelectedIndex returns.
    ''' </summary>
    Friend WithEvents tctrlDoc As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtDocDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Value is a Decimal. Assigning a value outside Minimum..Maximum in code throws
    ''' ArgumentOutOfRangeException, while typed input is clamped to that range.
    ''' </summary>
    Friend WithEvents nudDocSnippetLines As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents optDTtagHCtxt As System.Windows.Forms.RadioButton
    Friend WithEvents optDTtagFCtxt As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The Text of a TextBox is never Nothing; when the box is cleared it becomes an empty string.
    ''' </summary>
    Friend WithEvents txtDocSnippetText As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmdDocCDataSnipWiz As System.Windows.Forms.Button
    ''' <summary>
    ''' cwzEQID and cmnuEQID follow the cwz/cmnu pairing used by the Energy items below, one in each
    ''' menu family.
    ''' </summary>
    Friend WithEvents cwzEQID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuEQID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM1Energy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM2Energy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM3Energy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM4Energy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM5Energy As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The cmnuM1Energy to cmnuM5Energy items mirror cwzM1Energy to cwzM5Energy number for number.
    ''' </summary>
    Friend WithEvents cmnuM1Energy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuM2Energy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuM3Energy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuM4Energy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuM5Energy As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Controls placed inside a Panel move, hide and enable with it, and radio buttons inside it
    ''' form their own exclusion group.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked on a CheckBox holds only True or False unless ThreeState is set, in which case
    ''' CheckState must be read for the third value.
    ''' </summary>
    Friend WithEvents chkRetainKML As System.Windows.Forms.CheckBox
    Friend WithEvents cmnuLastDataLine As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' cwzStatus and cmnuStatus follow the same cwz/cmnu pairing as the EQID and Energy items.
    ''' </summary>
    Friend WithEvents cwzStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzFEGLRegion As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The TNT items complete the last 1-to-5 run of numbered cwz items, one for each of the
    ''' numbers used by the MagData, Revised, Version and Energy items.
    ''' </summary>
    Friend WithEvents cwzM1TNT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM2TNT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM3TNT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM4TNT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cwzM5TNT As System.Windows.Forms.ToolStripMenuItem

End Class
