''' <summary>
''' Acts as a help viewer: choosing a node in TreeView1 stores that node's text as the current topic
''' and calls ShowHelp, which redraws the page from that topic. ShowHelp first resets the shared
''' display (label text and colour, and the five picture boxes) and then uses a single Select Case
''' to either fill lblHelp with fixed help text, show one picture, or open a modal About or
''' Disclaimer dialog. The topic held between selection and display is the only state the methods
''' share. The topics handled are exactly the string literals in the Select Case, so tree node text
''' and case labels must stay in step.
''' </summary>
Public Class frmUserGuide
    ''' <summary>
    ''' Text of the most recently selected tree node. It stays Nothing until the first selection,
    ''' and ShowHelp reads it as the key for its Select Case.
    ''' </summary>
    Private HelpTopic As String

    ''' <summary>
    ''' Fires after the tree selection changes, whether by mouse click or by keyboard. Each new
    ''' selection redraws the help page right away.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' The node's display text is the lookup key. Renaming a node in the designer without
        ' renaming its Case label sends that node to Case Else, which shows the application
        ' picture.
        HelpTopic = TreeView1.SelectedNode.Text
        ShowHelp()
    End Sub
    ''' <summary>
    ''' Public, but the topic field is private, so an outside caller can only redisplay the last
    ''' selected topic. If it is called before any selection, HelpTopic is Nothing, which VB
    ''' compares as equal to an empty string; no case matches that, so Case Else runs.
    ''' </summary>
    Public Sub ShowHelp()
        ' Resets everything before the branch. Each case then turns on only the label text or the
        ' picture it needs, so nothing from the previous topic stays on screen.
        lblHelp.Text = ""
        ' White is the background for text topics. The picture-only topics that switch it to
        ' SystemColors.Control do so themselves, further down.
        lblHelp.BackColor = Color.White
        pictAPP.Visible = False
        pictWS.Visible = False
        pictCalc.Visible = False
        pictToolbox.Visible = False
        pictResource.Visible = False

        ' Matching is done on exact strings, so spelling, spacing and symbols count. For example,
        ' "Bearing\Distance" uses a backslash and "Intercept & Escort" uses an ampersand, and each
        ' must match the node text character for character.
        Select Case HelpTopic
            ' The root topic shows the application picture on a control-coloured background and
            ' leaves the label empty.
            Case "SAR Calculator"
                lblHelp.BackColor = SystemColors.Control
                pictAPP.Visible = True
            ' Shows the same view as the root topic and then opens the About box modally.
            ' Execution stops at ShowDialog until the user closes the box.
            Case "About"
                lblHelp.BackColor = SystemColors.Control
                pictAPP.Visible = True
                ' The tree is collapsed before the dialog opens, so a collapsed tree is what the
                ' user sees after closing it.
                TreeView1.CollapseAll()
                ' Refers to the form by its class name, which in VB means the project's default
                ' instance of AboutBox1.
                AboutBox1.ShowDialog()
            ' Topics such as Worksheets, Calculators, Tools and Resources show only their picture.
            ' Unlike the root topic, they keep the white background set during the reset.
            Case "Worksheets"
                pictWS.Visible = True
            Case "Calculators"
                pictCalc.Visible = True
            Case "Tools"
                pictToolbox.Visible = True
            Case "Resources"
                pictResource.Visible = True
            ' From here on, most cases only assign a multi-paragraph string to lblHelp.
            ' ControlChars.CrLf is the line break, and CrLf twice in a row leaves a blank line
            ' between paragraphs.
            Case "Overview"
                lblHelp.Text = "The SAR Calculator has been designed to assist SAR practitioners with search planning calculations, in accordance with accepted Search and Rescue procedures and practices." & ControlChars.CrLf _
                            & ControlChars.CrLf _
                            & "The application should be used in conjunction with standard operating procedures and should not be considered the primary source for the SMC decision making process." & ControlChars.CrLf _
                            & ControlChars.CrLf _
                            & "The SAR Calculator has been developed using the methodologies adopted in the Australian National Search and Rescue Manual."
            ' Works like About: the application picture, a collapsed tree, then a modal dialog.
            Case "Disclaimer"
                lblHelp.BackColor = SystemColors.Control
                pictAPP.Visible = True
                TreeView1.CollapseAll()
                ' Sets the disclaimer's button caption before the dialog opens. Because the
                ' default instance is used, the caption also stays set for any other code that
                ' later shows that default instance.
                frmDisclaimer.OKButton.Text = "Okay"
                frmDisclaimer.ShowDialog()
            ' Some topics start their text with a CrLf, which leaves a blank first line in the
            ' label. Others start straight with text.
            Case "Maritime Drift"
                ' These expressions mix & and + to join strings. That works here because every
                ' operand is a String. If a non-string value is added with +, VB may try numeric
                ' addition instead, so & is the safer joiner for any edits.
                lblHelp.Text = ControlChars.CrLf _
                                + "The Maritime Drift module performs the function of WORKSHEET 1." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "Target Leeway and Current factors are imported with Target selection and applied to the calculation. Wind and current data must be entered manually." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "The resultant Drift Plot can be exported to a PDF or text document to assist in plotting a manual search area." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "Note: Use in conjunction with NATSARMAN Appendix I: Table and Graphs"
            ' Air Search and Maritime Search use the same layout of three paragraphs and differ
            ' only in wording. A change to one is likely needed in the other too.
            Case "Air Search"
                lblHelp.Text = "The Air Search module performs the function of WORKSHEETS 2 and 3." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "The Track Space Calculator returns the search criteria results for both land based and maritime based targets for searches by Aircraft. Search parameters need to be entered manually." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "This module will return Search Area Coverage  and Probability of Detection results, along with a combination of compromise options." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "Note: Use in conjunction with NATSARMAN Appendix I: Table and Graphs"
            Case "Maritime Search"
                lblHelp.Text = "The Maritime Search module performs the function of WORKSHEET 8." & ControlChars.CrLf _
                             + ControlChars.CrLf _
                             + "The Track Space Calculator returns the search criteria results for maritime based targets for searches by Vessels. Search parameters need to be entered manually." & ControlChars.CrLf _
                             + ControlChars.CrLf _
                             + "This module will return Search Area Coverage  and Probability of Detection results, along with a combination of compromise options." & ControlChars.CrLf _
                             + ControlChars.CrLf _
                             + "Note: Use in conjunction with NATSARMAN Appendix I: Table and Graphs"
            ' Inside the text, a line-continuation join with & and no CrLf between the two
            ' literals makes one sentence in a single paragraph.
            Case "Land Plot"
                lblHelp.Text = ControlChars.CrLf _
                                + "The Land Plot module performs the function of WORKSHEET 4." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "This module allows for the development of a single datum based plot or a series of datum " & _
                                "plots to construct a route trapezoid search area." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "The Search Radius results can be exported to a PDF or text document to assist with manually plotting a search area." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "Note: Refer to NATSARMAN Appendix J for Probable Errors of Position"

            ' This is a list with one line per item, so single CrLf breaks are used and no blank
            ' lines appear between the items.
            Case "ATVS Calculator"
                lblHelp.Text = ControlChars.CrLf _
                                + "The ATVS Calculator can assist in determining the following search parameters;" & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "AREA – how much can be searched" & ControlChars.CrLf _
                                + "TIME – search hours are required" & ControlChars.CrLf _
                                + "VELOCITY – speed is required" & ControlChars.CrLf _
                                + "SPACING – track spacing required / achievable" & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "Note: Three of the four factors must be known to determine the remaining component"

            ' The (A) and (M) track-space topics are separate nodes with separate text. Each
            ' node's text must carry the exact bracketed suffix to reach its case.
            Case "Track Space (A)"
                lblHelp.Text = "The Track Space Calculator (A) performs the functions of the Sweep Width Tables contained in Appendix I of the NATSARMAN for Air Search targets (both land and maritime based)." & ControlChars.CrLf _
                            + ControlChars.CrLf _
                            + "Following the selection of a target a number of other parameters can be entered, such as wind, vegetation, search platform etc. The resultant Sweep Width figures will be displayed in the table along with the coverage factors and probability of detection results. " & ControlChars.CrLf _
                            + ControlChars.CrLf _
                            + "A practical track space can be entered into the table to return the applicable search parameters for that value."
            Case "Track Space (M)"
                lblHelp.Text = "The Track Space Calculator (M) performs the functions of the Sweep Width Tables contained in Appendix I of the NATSARMAN for Maritime (Vessel) Search targets." & ControlChars.CrLf _
                           + ControlChars.CrLf _
                           + "Following the selection of a search platform and target a number of other parameters can be entered, such as visibility,  weather etc. The resultant Sweep Width figures will be displayed in the table along with the coverage factors and probability of detection results." & ControlChars.CrLf _
                           + ControlChars.CrLf _
                           + "A practical track space can be entered into the table to return the applicable search parameters for that value."
            ' Text-only topic. The picture boxes stay hidden and the background stays white, both
            ' from the reset at the top.
            Case "Cumulative POD"
                lblHelp.Text = "The Cumulative POD Calculator returns the percentage value of the Probability of Detection following one or more search efforts." & ControlChars.CrLf _
                           + ControlChars.CrLf _
                           + "The coverage factor for each search must be entered. The calculator provides an auto option, which will calculate the number of searches and coverage factors to return the POD result or alternatively a manual method is available which requires the user to enter the combined values of all searches." & ControlChars.CrLf _
                           + ControlChars.CrLf _
                           + "The results are in accordance with NATSARMAN Appendix I - POD Graph."

            ' Like every text-only case, this only replaces lblHelp.Text. Long paragraphs depend
            ' on the label's size and wrapping settings in the designer to stay readable.
            Case "Grid Converter"
                lblHelp.Text = ControlChars.CrLf _
                                + "The Grid Converter Tool provides functionality to convert between the Universal Transverse Mercator (UTM) Coordinate System and the Latitude Longitude Coordinate System." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "UTM results return the Longitude Zone and Latitude Band and the Easting / Northing coordinates." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                                + "Latitude/Longitude results are returned as Degrees Minutes and Decimal Minutes."
            Case "Intercept & Escort"
                lblHelp.Text = "The Intercept and Escort module is used to determine a point of intercept between two moving crafts." & ControlChars.CrLf _
                             + ControlChars.CrLf _
                             + "The Intercept and Escort calculator returns the Ground Position of Interception (GPI) in latitude / longitude, time of intercept and bearing / distance to the GPI for the escort craft." & ControlChars.CrLf _
                             + ControlChars.CrLf _
                             + "Target and Escort craft details must be entered, including a known position at a given time (UTC), a track (T) and speed (Kts). Application of wind is optional."

            ' Here the line-continuation break comes between & and CrLf, instead of after the CrLf
            ' as elsewhere. The joined result is the same paragraph-break pattern.
            Case "Zone Clocks"
                lblHelp.Text = "The Zone Clock tool is a floating window containing a range of real-time clocks for different locations." & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "Four clock configurations are available: AUS, SRR, REGION and PACIFIC. The 12 hour and 24 hour clock formats are selectable." & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "Additional features available include First / Last Light for major centres associated with the region selected, a quick reference time zone table, a time comparison tool and a stopwatch." & _
                               ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "Tool Tips will automatically display when the mouse is hovered over different sections of the window."

            Case "First-Last Light"
                lblHelp.Text = "The First-Last Light Tool calculates the time of First and Last light for a given location (latitude/longitude) on a selected date." & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "This tool also returns the time of First and Last Search light, which is based on a 45 minute buffer around sunrise and sunset, providing the optimal time of day for visual searching." & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "Remaining search light will also be returned if applicable." & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "Note: First and Last light is determined when the sun is 6 degrees below the horizon."

            ' The backslash is an ordinary character in a VB string literal, not an escape, so the
            ' node text must contain the same backslash.
            Case "Bearing\Distance"
                lblHelp.Text = "The Bearing and Distance Tool provides two functions;" & ControlChars.CrLf _
                             + ControlChars.CrLf _
                             + "1. Calculates the Bearing and Distance between two sets of Coordinates;" & ControlChars.CrLf _
                             + ControlChars.CrLf _
                             + "2. Calculates the Coordinate results of a Bearing and Distance from a given Location." & ControlChars.CrLf _
                             + ControlChars.CrLf _
                             + "Coordinate expression Degrees Minutes and Decimal Minutes. Bearing expression True or Magnetic. Distance expression NM or KM." & ControlChars.CrLf _
                             + ControlChars.CrLf _
                             + "Note: Two of the three fields must be entered to return a result."

            Case "Time Difference"
                lblHelp.Text = ControlChars.CrLf _
                              + "The Time Difference tool calculates the difference between two Date:Time groups." & ControlChars.CrLf _
                              + ControlChars.CrLf _
                              + "Times can be entered by selecting from the drop-down boxes or selecting the NOW button to enter the current time (either UTC or Local Computer)." & ControlChars.CrLf _
                              + ControlChars.CrLf _
                              + "Options are available for returning the results as a rounded base level or by selected units only." & ControlChars.CrLf _
                              + ControlChars.CrLf _
                              + "Note: The export function interacts with the Maritime Drift Module."

            Case "Fuel Calculator"
                lblHelp.Text = "The Fuel Calculator assists in calculating the Actual Search Hours (ASH) of an aviation SAR asset after applying known values (total endurance and transit times), fuel reserves and any operational fuel requirements." & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "The Fuel Calculator can apply the standard CAAP fuel reserves automatically (optional) if the Resource details are completed." & ControlChars.CrLf _
                                + ControlChars.CrLf _
                               + "A Distance, Time, Speed (DTS) toolbar is available to assist in calculating transit times and an Area Allocation function that determines the search area size that the asset can search within the available endurance."
            ' Numbered list of calculators, with single line breaks between items and a blank line
            ' only after the heading sentence.
            Case "Computations"
                lblHelp.Text = "The SAR Computations Tool provides a suite of calculators for computing the following problems;" & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "1. Unit Converter – convert between different measures and values" & ControlChars.CrLf _
                               + "2. Area SQNM – calculate the area of a number of different shapes" & ControlChars.CrLf _
                               + "3. Wind Vector  - calculate the effect of wind velocity on track and speed" & ControlChars.CrLf _
                               + "4. Altimetry – calculate Performance Altitude and Descent Profiles" & ControlChars.CrLf _
                               + "5. VHF Radius – calculate the range of VHF transmissions" & ControlChars.CrLf _
                               + "6. ATVS / CCL - basic ATVS calculator and Rate of Creep" & ControlChars.CrLf _
                               + "6. Misc - Rate/Radius of turn and Coordinated Creeping Line calculator"

            ' Like the other text topics, this only describes behaviour. The label shows text and
            ' does nothing on double click.
            Case "Links"
                lblHelp.Text = ControlChars.CrLf _
                               + "A number of links to SAR focussed websites and supproting documents are listed in the Resources List." & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "Double clicking on any of these links will either open the document or access the internet browser and navigate to the selected website." & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "Note: An internet connection must be available to make full use this function."
            Case "SARC_Map"
                lblHelp.Text = ControlChars.CrLf _
                               + "SARC_Map is an extension of the SAR Calculator designed to provide the SAR practitioner with a visual presentation of developed Search Areas and Drift Plots." & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "To take full advantage of the SARC_Map features an internet connection is required."
            Case "Coords"
                lblHelp.Text = ControlChars.CrLf _
                               + "The Coords module is used to create and edit search areas, apply search legs and to generate the waypoint coordinates for the search pattern." & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "Search areas can be imported from the Maritime Drift and Land Plot modules by using the 'Send to' Solution method."
            Case "Allocation Editor"
                lblHelp.Text = ControlChars.CrLf _
                                + "The Allocation Editor is used to assign search legs or bounded search areas to SAR units. Allocations can be generated for either Maritime or Aviation search platforms." & ControlChars.CrLf _
                               + ControlChars.CrLf _
                               + "The Allocation Editor can only be accessed from the Coords module."
            ' Any topic not listed above, including a parent node whose text matches no case,
            ' falls back to the application picture with an empty label. It looks the same as the
            ' root topic but does not open a dialog.
            Case Else
                lblHelp.Text = ""
                lblHelp.BackColor = SystemColors.Control
                pictAPP.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' The Load handler does no work, so the form opens in its designer state with the label and
    ''' pictures as set there until the first node is selected.
    ''' </summary>
    Private Sub frmUserGuide_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
