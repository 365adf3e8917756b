''' <summary>
''' Builds practice-specific form sections on a shared DevExpress LayoutControl, prints such a
''' layout, and reads an appointment's date. ControlBase picks its section controls by practice type
''' when it is constructed, then passes each LoadClient, LoadConsultation and Save call to those
''' controls in the order they were added. The list filled at construction is the only state these
''' forwarding methods share. ControlBasePrinting wraps a layout control in a DevExpress printable
''' link with a centred header and a page-number and date footer. Utils looks up one appointment's
''' date through XPO.
''' </summary>
Public Class ControlBase
    Dim _practiceTypeID As Integer
    Dim _clientLayoutControl As DevExpress.XtraLayout.LayoutControl
    ''' <summary>
    ''' Holds every control that loaded without error. Its order of insertion is the order in which
    ''' clients, consultations and saves reach the controls.
    ''' </summary>
    Dim PracticeControlList As New List(Of IPracticeControl)

    Public Sub New(ByVal PracticeTypeID As Integer, ByRef ClientLayoutControl As DevExpress.XtraLayout.LayoutControl)
        _practiceTypeID = PracticeTypeID
        _clientLayoutControl = ClientLayoutControl
        ' Runs inside the constructor so the list is complete before any forwarding method can be
        ' called. Each control attaches itself to the layout passed in here.
        LoadPracticeTypeControls()
    End Sub

    Private Sub LoadPracticeTypeControls()
        ' Psychology and FamilyCouncelling get the same set of controls. A practice type matching
        ' no Case leaves the list empty, so LoadClient, LoadConsultation and Save then do nothing.
        Select Case _practiceTypeID
            Case PracticeTypes.Psychology, PracticeTypes.FamilyCouncelling
                ' Every control is created, loaded into the layout and only then added. A control
                ' whose LoadControl throws is never listed. Outside the Try blocks, that exception
                ' leaves the constructor and stops the remaining controls from loading.
                Dim ctlHONOS As IPracticeControl = New HONOS
                ctlHONOS.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlHONOS)

                Dim ctlBPRS As IPracticeControl = New BPRS
                ctlBPRS.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlBPRS)

                Dim ctlK10 As IPracticeControl = New K10
                ctlK10.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlK10)

                Dim ctlMMSE As IPracticeControl = New MMSE
                ctlMMSE.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlMMSE)

                Dim ctlDass As IPracticeControl = New DASS
                ctlDass.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlDass)

                Dim ctlDass21 As IPracticeControl = New DASS21
                ctlDass21.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlDass21)

                ' Only ATAPS_Main is guarded in this branch. If it fails, a message box titled
                ' with the method name is shown, that control is skipped, and the controls after
                ' it still load.
                Try
                    Dim ctlATAPS_Main As IPracticeControl = New ATAPS_Main
                    ctlATAPS_Main.LoadControl(_clientLayoutControl)
                    PracticeControlList.Add(ctlATAPS_Main)
                Catch ex As Exception
                    MsgBox(ex.Message, , "LoadPracticeTypeControls")
                End Try

                Dim ctlATAPS_Session As IPracticeControl = New ATAPS_Session
                ctlATAPS_Session.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlATAPS_Session)

                Dim ctlEdinburghPerinatal As IPracticeControl = New EdinburghPerinatal
                ctlEdinburghPerinatal.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlEdinburghPerinatal)

                Dim ctlCYBOCS As IPracticeControl = New CYBOCS
                ctlCYBOCS.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlCYBOCS)

                Dim ctlYBOCS As IPracticeControl = New YBOCS
                ctlYBOCS.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlYBOCS)

            Case PracticeTypes.Cosmetic

                Dim ctlCosmeticBase As IPracticeControl = New CosmeticBase
                ctlCosmeticBase.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlCosmeticBase)

            Case PracticeTypes.Chinese
                ' Unlike the other branches, these controls are configured through constructor
                ' strings. Spine takes five of them and each of the others takes three.
                Dim ctlP4P As IPracticeControl = New P4P("Palpation for Pain", "P4PLayoutItem", "CText39")
                ctlP4P.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlP4P)

                Dim ctlSpine As IPracticeControl = New Spine("Manipulation", "ManipulationLayoutItem", "CText41", "CText38", "CText37")
                ctlSpine.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlSpine)

                Dim ctlReflexes As IPracticeControl = New Reflexes("Reflexes", "ReflexesLayoutItem", "CText42")
                ctlReflexes.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlReflexes)


                Dim ctlLSpinePelvis As IPracticeControl = New LSpinePelvis("L/Spine - Pelvis", "LSpinePelvisLayoutItem", "CText43")
                ctlLSpinePelvis.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlLSpinePelvis)

                Dim ctlKnee As IPracticeControl = New Knee("Knee", "KneeLayoutItem", "CText45")
                ctlKnee.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlKnee)

                Dim ctlShoulder As IPracticeControl = New Shoulder("Shoulder", "ShoulderLayoutItem", "CText46")
                ctlShoulder.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlShoulder)


                Dim ctlCSpine As IPracticeControl = New CSpine("CSpine", "CSpineLayoutItem", "CText47")
                ctlCSpine.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlCSpine)

                Dim ctlScoliosis As IPracticeControl = New Scoliosis("Leg Lengths/Scoliosis", "ScoliosisLayoutItem", "CText48")
                ctlScoliosis.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlScoliosis)

                Dim ctlTSpine As IPracticeControl = New TSpine("TSpine", "TSpineLayoutItem", "CText49")
                ctlTSpine.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlTSpine)

            Case PracticeTypes.DentalHygenist
                ' An exception from Oral_Examination is caught with no message and that control is
                ' left out. Oral_Pathology below still loads.
                Try
                    Dim ctlOral_Examination As IPracticeControl = New Oral_Examination
                    ctlOral_Examination.LoadControl(_clientLayoutControl)
                    PracticeControlList.Add(ctlOral_Examination)
                Catch ex As Exception

                Finally
                End Try
                Dim ctlOral_Pathology As IPracticeControl = New Oral_Pathology
                ctlOral_Pathology.LoadControl(_clientLayoutControl)
                PracticeControlList.Add(ctlOral_Pathology)


        End Select
    End Sub

    ''' <summary>
    ''' Gives the same row to each listed control in turn. With an empty list, nothing happens.
    ''' </summary>
    Public Sub LoadClient(ByRef ClientHistoryRow As vellaLix.MPBF.ClientHistoryDataSet.ClientHistoryRow)
        For Each CPFunction As IPracticeControl In PracticeControlList
            CPFunction.LoadClient(ClientHistoryRow)
        Next
    End Sub

    ''' <summary>
    ''' Passes the consultation row and the client name unchanged to every control, in list order.
    ''' </summary>
    Public Sub LoadConsultation(ByRef ConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ClientName As String)
        For Each CPFunction As IPracticeControl In PracticeControlList
            CPFunction.LoadConsultation(ConsultationRow, ClientName)
        Next
    End Sub

    Public Sub Save()
        ' Tracks the layout item name of the control currently saving, so the error message can
        ' say which one failed.
        Dim ControlName As String = ""
        ' The Try wraps the whole loop. The first failing Save stops the loop, and controls later
        ' in the list are not saved. The message shows the exception text, its stack trace and the
        ' failing control's name.
        Try
            For Each CPFunction As IPracticeControl In PracticeControlList
                ControlName = CPFunction.LayoutItemName
                CPFunction.Save()

            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message & ControlChars.NewLine & ex.StackTrace & ControlChars.NewLine & ControlName)
        End Try

    End Sub

End Class

Public Class ControlBasePrinting
    Dim _appointmentDate As Date
    ''' <summary>
    ''' Defaults to A4. GetLink reads it each time it builds a document.
    ''' </summary>
    Dim _cPBPaperKind As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4
    Dim _cPBLayoutControl As DevExpress.XtraLayout.LayoutControl

    Public Sub New(lc As DevExpress.XtraLayout.LayoutControl)
        _cPBLayoutControl = lc
    End Sub


    Public Property CPBPaperKind() As System.Drawing.Printing.PaperKind
        Get
            Return _cPBPaperKind
        End Get
        Set(ByVal value As System.Drawing.Printing.PaperKind)
            _cPBPaperKind = value
        End Set
    End Property

    Public Property CPBLayoutControl() As DevExpress.XtraLayout.LayoutControl
        Get
            Return _cPBLayoutControl
        End Get
        Set(ByVal value As DevExpress.XtraLayout.LayoutControl)
            _cPBLayoutControl = value
        End Set
    End Property

    Dim _cPBMargins As System.Drawing.Printing.Margins
    Public Property CPBMargins() As System.Drawing.Printing.Margins
        Get
            Return _cPBMargins
        End Get
        Set(ByVal value As System.Drawing.Printing.Margins)
            _cPBMargins = value
        End Set
    End Property

    Dim _cPBOrientation As System.Windows.Forms.Orientation
    Public Property CPBOrientation() As System.Windows.Forms.Orientation
        Get
            Return _cPBOrientation
        End Get
        Set(ByVal value As System.Windows.Forms.Orientation)
            _cPBOrientation = value
        End Set
    End Property

    ''' <summary>
    ''' Replaced on every GetLink call. PrintPreview relies on GetLink having set it just before.
    ''' </summary>
    Dim pcl As DevExpress.XtraPrinting.PrintableComponentLink

    ''' <summary>
    ''' The order matters. GetLink builds the document, the preview dialog blocks until it is
    ''' closed, and the printing system is then disposed. Each preview therefore builds a fresh
    ''' link.
    ''' </summary>
    Public Sub PrintPreview()
        GetLink()
        pcl.ShowPreviewDialog()
        pcl.PrintingSystem.Dispose()
    End Sub

    ''' <summary>
    ''' Landscape unless a caller sets this to False before previewing.
    ''' </summary>
    Dim _cPBLandscape As Boolean = True
    Public Property CPBLandscape() As Boolean
        Get
            Return _cPBLandscape
        End Get
        Set(ByVal value As Boolean)
            _cPBLandscape = value
        End Set
    End Property

    ''' <summary>
    ''' Creates a new PrintingSystem and link on every call. The area handlers are attached before
    ''' CreateDocument because the header and footer are generated while the document is built.
    ''' </summary>
    Private Function GetLink() As DevExpress.XtraPrinting.PrintableComponentLink
        Dim ps As DevExpress.XtraPrinting.PrintingSystem = New DevExpress.XtraPrinting.PrintingSystem()
        pcl = New DevExpress.XtraPrinting.PrintableComponentLink(ps)

        pcl.Component = CPBLayoutControl
        AddHandler pcl.CreateReportHeaderArea, AddressOf PrintableComponentLink1_CreateReportHeaderArea
        AddHandler pcl.CreateMarginalFooterArea, AddressOf PrintableComponentLink1_CreateMarginalFooterArea
        pcl.PaperKind = CPBPaperKind
        ' Margins are fixed at 25 on each side, in the printing system's units, for every
        ' document.
        pcl.Margins.Left = 25
        pcl.Margins.Right = 25
        pcl.Margins.Top = 25
        pcl.Margins.Bottom = 25

        pcl.Landscape = CPBLandscape
        pcl.CreateDocument() ' Prepare the document. 
        Return pcl
    End Function

    Dim _printHeader As String
    Public Property PrintHeader() As String
        Get
            Return _printHeader
        End Get
        Set(ByVal value As String)
            _printHeader = value
        End Set
    End Property

    ''' <summary>
    ''' Draws PrintHeader centred in bold 12-point Tahoma across the full printable width, in a band
    ''' 50 units high at the top of the report.
    ''' </summary>
    Private Sub PrintableComponentLink1_CreateReportHeaderArea(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs)

        Dim printString As String = _printHeader
        ' Allow the XtraPrinting system to format strings. 

        Dim stringFormat As New DevExpress.XtraPrinting.BrickStringFormat(StringAlignment.Center)
        e.Graph.StringFormat = stringFormat

        ' Specify the font and its style. 
        e.Graph.Font = New System.Drawing.Font("Tahoma", 12, FontStyle.Bold)
        ' Specify the rectangle where the string should be printed. 
        Dim rect As New RectangleF(0, 0, e.Graph.ClientPageSize.Width, 50)
        ' Draw the string. 
        e.Graph.DrawString(printString, Color.Black, rect, DevExpress.XtraPrinting.BorderSide.None)
    End Sub
    ''' <summary>
    ''' Puts two page-info bricks in the bottom margin: a right-aligned "Page n of m" and a
    ''' left-aligned date and time.
    ''' </summary>
    Private Sub PrintableComponentLink1_CreateMarginalFooterArea(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs)
        ' Add the page number and the date to the bottom margin.  
        Const pageInfo As String = "Page {0} of {1}"
        Dim rectangle As RectangleF
        Dim pageNumber As DevExpress.XtraPrinting.PageInfoBrick

        e.Graph.Font = e.Graph.DefaultFont
        e.Graph.BackColor = Color.Transparent
        ' The zero width works because AutoWidth is set on each brick, which lets it grow to fit
        ' its text.
        rectangle = New RectangleF(0, 0, 0, e.Graph.Font.Height)
        pageNumber = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.NumberOfTotal, pageInfo, Color.Black, rectangle, DevExpress.XtraPrinting.BorderSide.None)
        pageNumber.Alignment = DevExpress.XtraPrinting.BrickAlignment.Far
        pageNumber.AutoWidth = True

        ' Reuses the pageNumber variable for the date brick. The same rectangle is fine because
        ' the two bricks align to opposite sides.
        pageNumber = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.DateTime, "", Color.Black, rectangle, DevExpress.XtraPrinting.BorderSide.None)
        pageNumber.Alignment = DevExpress.XtraPrinting.BrickAlignment.Near
        pageNumber.AutoWidth = True
    End Sub
End Class

Module Utils
    ''' <summary>
    ''' Opens a session on the default XPO data layer and filters an XPView on the GUID. It returns
    ''' the first row's AppointmentDate. When no row matches, it returns Nothing, which for a Date
    ''' is its default value and not a null.
    ''' </summary>
    Public Function GetAppointmentDate(ByVal AppointmentGUID As Guid) As Date
        Using AppointmentSession As New DevExpress.Xpo.Session(DevExpress.Xpo.XpoDefault.DataLayer)
            Dim AppointmentsView As New DevExpress.Xpo.XPView(AppointmentSession, GetType(vellaLix.Data.Appointments))
            ' The GUID is placed in quotes inside the criteria text. Guid formatting produces only
            ' hex digits and hyphens.
            AppointmentsView.CriteriaString = String.Format("AppointmentGUID = '{0}'", AppointmentGUID)
            With AppointmentsView.Properties
                .AddRange(New DevExpress.Xpo.ViewProperty() { _
                    New DevExpress.Xpo.ViewProperty("AppointmentGUID", DevExpress.Xpo.SortDirection.None, "[AppointmentGUID]", False, True), _
                    New DevExpress.Xpo.ViewProperty("AppointmentDate", DevExpress.Xpo.SortDirection.None, "[AppointmentDate]", False, True)})
            End With

            If AppointmentsView.Count > 0 Then
                Return CDate(AppointmentsView(0)("AppointmentDate"))
            Else
                Return Nothing
            End If
        End Using
    End Function
End Module
