' Base form for workflow screens that fills the visit id box from the current visit, or from the
' current case and its case_id column when linked to a case. The constructor and LoadStart both
' apply this mapping. Load sets the notes and audit keys from the current globals, and kiosk mode
' replaces the gradient with a plain white background.
Imports Melralin.Solutions.globals.swglobals
Imports Melralin.Solutions.swfrmBase

Public Class swfrmWfStandard
    Private LinkedToCase As Boolean = False

#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        'Visit ID will be Case ID
        If ZLinkedToCase Then
            txtVisitId.Text = gnCurrentCaseId.ToString
            txtVisitId.ZColumnName = "case_id"
        Else
            txtVisitId.Text = gnCurrentVisitId.ToString
        End If
        If Not gApplyDefaultsButton Is Nothing Then
            ' Each instance adds its own handler to the shared global button, so derived forms
            ' override ApplyDefaults to react to its clicks.
            AddHandler gApplyDefaultsButton.Click, AddressOf ApplyDefaults
            ShowDetails = AdditionalDetailsType.Defaults
        End If
        If gRunAsKiosk Then BackColor = Color.White
    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> Public Property ZLinkedToCase() As Boolean
        Get
            Return LinkedToCase
        End Get
        Set(ByVal Value As Boolean)
            LinkedToCase = Value
        End Set
    End Property
    Public Overridable Sub ApplyDefaults(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

#End Region
    Public Overrides Function LoadStart(ByVal bNew As Boolean) As Boolean
        'Visit ID will be Case ID
        If ZLinkedToCase Then
            ' This is repeated here so that a link flag set after construction still switches the
            ' box to the case id.
            txtVisitId.Text = gnCurrentCaseId.ToString
            txtVisitId.ZColumnName = "case_id"
        End If
        Return True
    End Function
    Private Sub swfrmWfStandard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Notes are keyed by the visit id even on case-linked forms.
        gNotesMiscKey = gnCurrentVisitId
        gNotesMiscCode = ""
        'Track activity by patientid and caseid for Dashboards
        AuditPatientId = gnCurrentPatientId
        AuditCaseId = gnCurrentCaseId
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' In kiosk mode the base painting, and with it the Paint event, is skipped, leaving the
        ' white background set in the constructor.
        If Not gRunAsKiosk Then
            MyBase.OnPaint(e)
            DrawGradientFromPaint(e, Me, Drawing2D.LinearGradientMode.Vertical)
        End If
    End Sub
    Public Overridable Function KioskFlowUpdate() As Boolean
        Return False
    End Function

End Class
