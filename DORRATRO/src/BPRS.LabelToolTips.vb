' Gives the user control's text labels their tooltips and underlines, all at construction.
' LabelControl2 through LabelControl18 each receive a rich DevExpress tooltip, and LabelControl1
' through LabelControl18 each get a dark underline. Each tooltip pairs a title item, which reuses
' the label's own caption and an information icon, with a body item holding a fixed one-line
' description. The description strings are hard-coded here, one per label, so the pairing of label
' and text lives only in the order of the blocks below. All of this depends on the designer part
' of this partial class having already created the labels and LayoutControl1.
Partial Public Class BPRS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

#Region " Sub New "

    ''' <summary>
    ''' The order matters here. InitializeComponent creates every LabelControl and sets its designer
    ''' text, so tooltip code run before it would reach label fields that are still Nothing and
    ''' throw. The constructor keeps no state afterwards, and each tooltip object lives on only
    ''' through the label's SuperTip reference.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim toolTip_1 As New DevExpress.Utils.SuperToolTip
        ' The title item is the heading row of the tooltip. It is filled from the label's caption
        ' further down rather than from a literal, so the heading matches what the label showed at
        ' construction.
        Dim toolTipTitleItem1 As New DevExpress.Utils.ToolTipTitleItem
        ' The plain item carries the explanatory sentence shown under the heading.
        Dim toolTip As New DevExpress.Utils.ToolTipItem

        ' Appearance.Image takes effect only when Options.UseImage is switched on, so these two
        ' lines go together; the same pair is repeated for the title item's appearance.
        LabelControl2.Appearance.Image = My.Resources.information
        LabelControl2.Appearance.Options.UseImage = True
        ' LeftCenter places the icon to the left of the caption, centred vertically against it.
        LabelControl2.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem1.Appearance.Image = My.Resources.information
        toolTipTitleItem1.Appearance.Options.UseImage = True
        ' The same resource is set on the title's appearance and again on its Image property.
        ' Swapping the icon therefore means editing every resource assignment in the block,
        ' including the label's own.
        toolTipTitleItem1.Image = My.Resources.information
        ' The caption is read once, here. A later change to LabelControl2.Text at run time does
        ' not alter the tooltip heading, because the title keeps the string it was given.
        toolTipTitleItem1.Text = LabelControl2.Text
        ' An indent of 6 sets the description off from the left edge, beneath the heading.
        toolTip.LeftIndent = 6
        toolTip.Text = "Worry, fear, over-concern for present or future, uneasiness"
        ' The items are added in this order so that the title comes first and sits above the
        ' description; swapping the two Add calls would put the heading underneath.
        toolTip_1.Items.Add(toolTipTitleItem1)
        toolTip_1.Items.Add(toolTip)
        ' Assigning SuperTip is what attaches the tooltip to the label. Every label gets a freshly
        ' built SuperToolTip rather than a shared one, so each carries its own heading and text.
        LabelControl2.SuperTip = toolTip_1

        ' The block numbering is offset by one: toolTip_2, toolTipTitleItem2 and toolTip2 serve
        ' LabelControl3. In general, suffix n serves LabelControl(n+1), up to suffix 17 for
        ' LabelControl18. Keep that pairing when adding or moving a block.
        Dim toolTip_2 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem2 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip2 As New DevExpress.Utils.ToolTipItem

        LabelControl3.Appearance.Image = My.Resources.information
        LabelControl3.Appearance.Options.UseImage = True
        LabelControl3.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem2.Appearance.Image = My.Resources.information
        toolTipTitleItem2.Appearance.Options.UseImage = True
        toolTipTitleItem2.Image = My.Resources.information
        toolTipTitleItem2.Text = LabelControl3.Text
        toolTip2.LeftIndent = 6
        toolTip2.Text = "Lack of spontaneous interaction, isolation deficiency in relating to others"
        toolTip_2.Items.Add(toolTipTitleItem2)
        toolTip_2.Items.Add(toolTip2)
        LabelControl3.SuperTip = toolTip_2

        ' This block follows the same pattern for LabelControl4 with suffix 3. Only the label
        ' name, the local names and the description differ from the neighbouring blocks, so a new
        ' entry can be made by copying a block and changing those.
        Dim toolTip_3 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem3 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip3 As New DevExpress.Utils.ToolTipItem

        LabelControl4.Appearance.Image = My.Resources.information
        LabelControl4.Appearance.Options.UseImage = True
        LabelControl4.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem3.Appearance.Image = My.Resources.information
        toolTipTitleItem3.Appearance.Options.UseImage = True
        toolTipTitleItem3.Image = My.Resources.information
        toolTipTitleItem3.Text = LabelControl4.Text
        toolTip3.LeftIndent = 6
        toolTip3.Text = "Thought processes confused, disconnected, disorganised, disrupted"
        toolTip_3.Items.Add(toolTipTitleItem3)
        toolTip_3.Items.Add(toolTip3)
        LabelControl4.SuperTip = toolTip_3

        ' Suffix 4 pairs with LabelControl5.
        Dim toolTip_4 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem4 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip4 As New DevExpress.Utils.ToolTipItem

        LabelControl5.Appearance.Image = My.Resources.information
        LabelControl5.Appearance.Options.UseImage = True
        LabelControl5.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem4.Appearance.Image = My.Resources.information
        toolTipTitleItem4.Appearance.Options.UseImage = True
        toolTipTitleItem4.Image = My.Resources.information
        toolTipTitleItem4.Text = LabelControl5.Text
        toolTip4.LeftIndent = 6
        toolTip4.Text = "Self-blame, shame, remorse for past behaviour"
        toolTip_4.Items.Add(toolTipTitleItem4)
        toolTip_4.Items.Add(toolTip4)
        LabelControl5.SuperTip = toolTip_4

        Dim toolTip_5 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem5 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip5 As New DevExpress.Utils.ToolTipItem

        LabelControl6.Appearance.Image = My.Resources.information
        LabelControl6.Appearance.Options.UseImage = True
        LabelControl6.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem5.Appearance.Image = My.Resources.information
        toolTipTitleItem5.Appearance.Options.UseImage = True
        toolTipTitleItem5.Image = My.Resources.information
        toolTipTitleItem5.Text = LabelControl6.Text
        toolTip5.LeftIndent = 6
        toolTip5.Text = "Physical and motor manifestations of nervousness, over-activation"
        toolTip_5.Items.Add(toolTipTitleItem5)
        toolTip_5.Items.Add(toolTip5)
        LabelControl6.SuperTip = toolTip_5

        Dim toolTip_6 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem6 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip6 As New DevExpress.Utils.ToolTipItem

        LabelControl7.Appearance.Image = My.Resources.information
        LabelControl7.Appearance.Options.UseImage = True
        LabelControl7.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem6.Appearance.Image = My.Resources.information
        toolTipTitleItem6.Appearance.Options.UseImage = True
        toolTipTitleItem6.Image = My.Resources.information
        toolTipTitleItem6.Text = LabelControl7.Text
        toolTip6.LeftIndent = 6
        toolTip6.Text = "Peculiar, bizzare unnatural motor behaviour (not including tic)"
        toolTip_6.Items.Add(toolTipTitleItem6)
        toolTip_6.Items.Add(toolTip6)
        LabelControl7.SuperTip = toolTip_6

        Dim toolTip_7 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem7 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip7 As New DevExpress.Utils.ToolTipItem

        LabelControl8.Appearance.Image = My.Resources.information
        LabelControl8.Appearance.Options.UseImage = True
        LabelControl8.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem7.Appearance.Image = My.Resources.information
        toolTipTitleItem7.Appearance.Options.UseImage = True
        toolTipTitleItem7.Image = My.Resources.information
        toolTipTitleItem7.Text = LabelControl8.Text
        toolTip7.LeftIndent = 6
        toolTip7.Text = "Exaggerated self-opinion, arrogance, conviction of unusual power or abilities"
        toolTip_7.Items.Add(toolTipTitleItem7)
        toolTip_7.Items.Add(toolTip7)
        LabelControl8.SuperTip = toolTip_7

        Dim toolTip_8 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem8 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip8 As New DevExpress.Utils.ToolTipItem

        LabelControl9.Appearance.Image = My.Resources.information
        LabelControl9.Appearance.Options.UseImage = True
        LabelControl9.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem8.Appearance.Image = My.Resources.information
        toolTipTitleItem8.Appearance.Options.UseImage = True
        toolTipTitleItem8.Image = My.Resources.information
        toolTipTitleItem8.Text = LabelControl9.Text
        toolTip8.LeftIndent = 6
        toolTip8.Text = "Sorrow, sadness, despondency, pessimism"
        toolTip_8.Items.Add(toolTipTitleItem8)
        toolTip_8.Items.Add(toolTip8)
        LabelControl9.SuperTip = toolTip_8

        Dim toolTip_9 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem9 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip9 As New DevExpress.Utils.ToolTipItem

        LabelControl10.Appearance.Image = My.Resources.information
        LabelControl10.Appearance.Options.UseImage = True
        LabelControl10.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem9.Appearance.Image = My.Resources.information
        toolTipTitleItem9.Appearance.Options.UseImage = True
        toolTipTitleItem9.Image = My.Resources.information
        toolTipTitleItem9.Text = LabelControl10.Text
        toolTip9.LeftIndent = 6
        toolTip9.Text = "Animosity, contempt, belligerence, disdain for others"
        toolTip_9.Items.Add(toolTipTitleItem9)
        toolTip_9.Items.Add(toolTip9)
        LabelControl10.SuperTip = toolTip_9

        ' Suffix 10 is the first two-digit one, and it pairs with LabelControl11; the offset of
        ' one still holds.
        Dim toolTip_10 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem10 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip10 As New DevExpress.Utils.ToolTipItem

        LabelControl11.Appearance.Image = My.Resources.information
        LabelControl11.Appearance.Options.UseImage = True
        LabelControl11.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem10.Appearance.Image = My.Resources.information
        toolTipTitleItem10.Appearance.Options.UseImage = True
        toolTipTitleItem10.Image = My.Resources.information
        toolTipTitleItem10.Text = LabelControl11.Text
        toolTip10.LeftIndent = 6
        toolTip10.Text = "Mistrust, belief others harbour malicious or discriminatory intent"
        toolTip_10.Items.Add(toolTipTitleItem10)
        toolTip_10.Items.Add(toolTip10)
        LabelControl11.SuperTip = toolTip_10

        Dim toolTip_11 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem11 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip11 As New DevExpress.Utils.ToolTipItem

        LabelControl12.Appearance.Image = My.Resources.information
        LabelControl12.Appearance.Options.UseImage = True
        LabelControl12.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem11.Appearance.Image = My.Resources.information
        toolTipTitleItem11.Appearance.Options.UseImage = True
        toolTipTitleItem11.Image = My.Resources.information
        toolTipTitleItem11.Text = LabelControl12.Text
        toolTip11.LeftIndent = 6
        toolTip11.Text = "Perceptions without normal external stimulus correspondence"
        toolTip_11.Items.Add(toolTipTitleItem11)
        toolTip_11.Items.Add(toolTip11)
        LabelControl12.SuperTip = toolTip_11

        ' Suffix 12 pairs with LabelControl13. Each block declares its three locals under distinct
        ' names because all seventeen blocks share one procedure scope, and reusing a Dim name
        ' there would not compile.
        Dim toolTip_12 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem12 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip12 As New DevExpress.Utils.ToolTipItem

        LabelControl13.Appearance.Image = My.Resources.information
        LabelControl13.Appearance.Options.UseImage = True
        LabelControl13.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem12.Appearance.Image = My.Resources.information
        toolTipTitleItem12.Appearance.Options.UseImage = True
        toolTipTitleItem12.Image = My.Resources.information
        toolTipTitleItem12.Text = LabelControl13.Text
        toolTip12.LeftIndent = 6
        toolTip12.Text = "Slowed weakened movements or speech, reduced body tone"
        toolTip_12.Items.Add(toolTipTitleItem12)
        toolTip_12.Items.Add(toolTip12)
        LabelControl13.SuperTip = toolTip_12

        Dim toolTip_13 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem13 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip13 As New DevExpress.Utils.ToolTipItem

        LabelControl14.Appearance.Image = My.Resources.information
        LabelControl14.Appearance.Options.UseImage = True
        LabelControl14.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem13.Appearance.Image = My.Resources.information
        toolTipTitleItem13.Appearance.Options.UseImage = True
        toolTipTitleItem13.Image = My.Resources.information
        toolTipTitleItem13.Text = LabelControl14.Text
        toolTip13.LeftIndent = 6
        toolTip13.Text = "Resistance, guardedness, rejection of authority"
        toolTip_13.Items.Add(toolTipTitleItem13)
        toolTip_13.Items.Add(toolTip13)
        LabelControl14.SuperTip = toolTip_13

        Dim toolTip_14 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem14 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip14 As New DevExpress.Utils.ToolTipItem

        LabelControl15.Appearance.Image = My.Resources.information
        LabelControl15.Appearance.Options.UseImage = True
        LabelControl15.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem14.Appearance.Image = My.Resources.information
        toolTipTitleItem14.Appearance.Options.UseImage = True
        toolTipTitleItem14.Image = My.Resources.information
        toolTipTitleItem14.Text = LabelControl15.Text
        toolTip14.LeftIndent = 6
        toolTip14.Text = "Unusual, odd, strange, bizzare thought content"
        toolTip_14.Items.Add(toolTipTitleItem14)
        toolTip_14.Items.Add(toolTip14)
        LabelControl15.SuperTip = toolTip_14

        Dim toolTip_15 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem15 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip15 As New DevExpress.Utils.ToolTipItem

        LabelControl16.Appearance.Image = My.Resources.information
        LabelControl16.Appearance.Options.UseImage = True
        LabelControl16.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem15.Appearance.Image = My.Resources.information
        toolTipTitleItem15.Appearance.Options.UseImage = True
        toolTipTitleItem15.Image = My.Resources.information
        toolTipTitleItem15.Text = LabelControl16.Text
        toolTip15.LeftIndent = 6
        toolTip15.Text = "Reduced emotional-tone, reduction in formal intensity of feelings, flatness"
        toolTip_15.Items.Add(toolTipTitleItem15)
        toolTip_15.Items.Add(toolTip15)
        LabelControl16.SuperTip = toolTip_15

        Dim toolTip_16 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem16 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip16 As New DevExpress.Utils.ToolTipItem

        LabelControl17.Appearance.Image = My.Resources.information
        LabelControl17.Appearance.Options.UseImage = True
        LabelControl17.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem16.Appearance.Image = My.Resources.information
        toolTipTitleItem16.Appearance.Options.UseImage = True
        toolTipTitleItem16.Image = My.Resources.information
        toolTipTitleItem16.Text = LabelControl17.Text
        toolTip16.LeftIndent = 6
        toolTip16.Text = "Heightened emotional tone, agitation, increased reactivity"
        toolTip_16.Items.Add(toolTipTitleItem16)
        toolTip_16.Items.Add(toolTip16)
        LabelControl17.SuperTip = toolTip_16

        ' This is the last tooltip block: suffix 17 pairs with LabelControl18, the highest label
        ' reached by both the tooltip work and the underline loop that follows.
        Dim toolTip_17 As New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem17 As New DevExpress.Utils.ToolTipTitleItem
        Dim toolTip17 As New DevExpress.Utils.ToolTipItem

        LabelControl18.Appearance.Image = My.Resources.information
        LabelControl18.Appearance.Options.UseImage = True
        LabelControl18.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        toolTipTitleItem17.Appearance.Image = My.Resources.information
        toolTipTitleItem17.Appearance.Options.UseImage = True
        toolTipTitleItem17.Image = My.Resources.information
        toolTipTitleItem17.Text = LabelControl18.Text
        toolTip17.LeftIndent = 6
        toolTip17.Text = "Confusion or lack of proper association for person, place or time"
        toolTip_17.Items.Add(toolTipTitleItem17)
        toolTip_17.Items.Add(toolTip17)
        LabelControl18.SuperTip = toolTip_17
        ' The loop reaches one label further than the tooltip blocks: it starts at 1, so
        ' LabelControl1 is underlined but has no tooltip. Each name is built by concatenation
        ' (index 12 gives "LabelControl12") and looked up in LayoutControl1.Controls. All 18 must
        ' be direct children of LayoutControl1 under exactly those names, because a failed lookup
        ' returns Nothing and the property assignment then throws.
        For index = 1 To 18 Step 1
            ' With three arguments, FromArgb means red 0, green 0, blue 64 at full opacity, a very
            ' dark blue. The lookup and cast are repeated on each of the three lines of the loop
            ' body.
            DirectCast(LayoutControl1.Controls("LabelControl" & index), DevExpress.XtraEditors.LabelControl).LineColor = System.Drawing.Color.FromArgb(0, 0, 64)
            ' Bottom turns the label's line into an underline beneath its text.
            DirectCast(LayoutControl1.Controls("LabelControl" & index), DevExpress.XtraEditors.LabelControl).LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
            ' The colour and position set above show only once LineVisible is True.
            DirectCast(LayoutControl1.Controls("LabelControl" & index), DevExpress.XtraEditors.LabelControl).LineVisible = True
        Next
    End Sub

#End Region

End Class
