Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each _shpStatoN_M shape combines a position N (1 to 10) with a suffix M that matches one of
    ''' the _ObjFrame_M group boxes, 0 to 4. PowerPacks shapes are not controls, so they draw only
    ''' inside a ShapeContainer and never as direct children of a group box. Because every field is
    ''' WithEvents, assigning a new object to one moves any Handles-clause handlers from the old
    ''' object to the new one.
    ''' </summary>
    Public WithEvents _shpStato9_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    ''' <summary>
    ''' The class is Friend, so any code in the same assembly can read these Public fields or assign
    ''' a new object to them. Assigning Nothing to a WithEvents field detaches its Handles-clause
    ''' handlers, so a cleared shape raises no more events into this form.
    ''' </summary>
    Public WithEvents _shpStato8_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    ''' <summary>
    ''' _ObjFrame_4 is a real GroupBox control, unlike the shapes above. It can sit in a Controls
    ''' collection, carry a caption and be hidden or disabled, and doing so also hides or disables
    ''' every control placed inside it.
    ''' </summary>
    Public WithEvents _ObjFrame_4 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato1_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    ''' <summary>
    ''' For suffix 3, positions 1 to 5 are declared first and 10 down to 6 after them. Code that
    ''' walks the lamps by position must name each field or build its own array, because field order
    ''' does not follow position.
    ''' </summary>
    Public WithEvents _shpStato10_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    ''' <summary>
    ''' Field order has no effect at run time. Z-order and tab order come from the order in which
    ''' controls are added to their parents, so regrouping these declarations changes nothing on
    ''' screen.
    ''' </summary>
    Public WithEvents _ObjFrame_3 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato1_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    ''' <summary>
    ''' For suffixes 0 to 3, all ten positions from 1 to 10 are declared, which gives forty shapes
    ''' across those four groups.
    ''' </summary>
    Public WithEvents _ObjFrame_2 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato1_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrame_1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' For suffix 0 the order changes again: positions 6 to 10 come first, then 5 down to 1.
    ''' </summary>
    Public WithEvents _shpStato6_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato1_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrame_0 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' _fraStato_4 has the same suffix as _ObjFrame_4 but is a separate GroupBox field, and nothing
    ''' in this class links the two.
    ''' </summary>
    Public WithEvents _fraStato_4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each _shpOverloads_N oval goes with the _lblOverloads_N label of the same suffix, N from 0
    ''' to 7, so a lamp and its text are added, removed or renumbered together.
    ''' </summary>
    Public WithEvents _lblOverloads_7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Only the pair with suffix 7 is declared side by side, while the other labels and ovals come
    ''' in two separate runs. When renumbering, match each lamp to its label by suffix, not by where
    ''' it appears in this list.
    ''' </summary>
    Public WithEvents _shpOverloads_7 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _lblOverloads_6 As System.Windows.Forms.Label
    Public WithEvents _lblOverloads_5 As System.Windows.Forms.Label
    Public WithEvents _lblOverloads_4 As System.Windows.Forms.Label
    Public WithEvents _lblOverloads_3 As System.Windows.Forms.Label
    Public WithEvents _lblOverloads_2 As System.Windows.Forms.Label
    Public WithEvents _lblOverloads_1 As System.Windows.Forms.Label
    Public WithEvents _lblOverloads_0 As System.Windows.Forms.Label
    Public WithEvents _shpOverloads_6 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _shpOverloads_5 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _shpOverloads_4 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _shpOverloads_3 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _shpOverloads_2 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _shpOverloads_1 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _shpOverloads_0 As Microsoft.VisualBasic.PowerPacks.OvalShape
    ''' <summary>
    ''' Despite its prefix, _frmAllarmiCentrale_2 is declared as a GroupBox, not a Form, so it
    ''' belongs to this form's control tree.
    ''' </summary>
    Public WithEvents _frmAllarmiCentrale_2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Fault lamps and their labels pair by suffix in the same way, but here the suffixes run from
    ''' 2 to 7, giving six lamp and label pairs.
    ''' </summary>
    Public WithEvents _lblGuasti_7 As System.Windows.Forms.Label
    Public WithEvents _lblGuasti_6 As System.Windows.Forms.Label
    Public WithEvents _lblGuasti_5 As System.Windows.Forms.Label
    Public WithEvents _lblGuasti_4 As System.Windows.Forms.Label
    Public WithEvents _lblGuasti_3 As System.Windows.Forms.Label
    Public WithEvents _lblGuasti_2 As System.Windows.Forms.Label
    ''' <summary>
    ''' These fault lamps are shapes too, so a loop over a Controls collection reaches the
    ''' _lblGuasti labels but not these ovals. The ovals must be reached through their own fields or
    ''' through the shape container that holds them.
    ''' </summary>
    Public WithEvents _shpGuasti_7 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _shpGuasti_6 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _shpGuasti_5 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _shpGuasti_4 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _shpGuasti_3 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _shpGuasti_2 As Microsoft.VisualBasic.PowerPacks.OvalShape
End Class
