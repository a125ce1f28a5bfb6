Imports Melralin.Solutions.globals.swglobals
Imports Melralin.Solutions.swfrmBase
Imports Melralin.Solutions.swfrmWfStandard
Imports Melralin.Solutions.swWindowControls

' The globals are shared, so every test sits in this one class and sets those it reads.
Public Class swfrmWfStandardTests
    ''' <summary>
    ''' A case-linked form that counts its ApplyDefaults calls, so the button test can see how many
    ''' clicks reached it.
    ''' </summary>
    Private Class frmLinked
        Inherits swfrmWfStandard
        Public Applied As Integer
        Public Sub New()
            ' Set in the constructor so the flag is in place before Show starts loading.
            ZLinkedToCase = True
        End Sub
        Public Overrides Sub ApplyDefaults(ByVal sender As Object, ByVal e As EventArgs)
            Applied += 1
        End Sub
    End Class

    ''' <summary>
    ''' Runs before each test, since xUnit makes a fresh instance for every test; patient 5, visit
    ''' 101 and case 7 are the values the assertions expect.
    ''' </summary>
    Public Sub New()
        gnCurrentPatientId = 5 : gnCurrentVisitId = 101 : gnCurrentCaseId = 7
        gApplyDefaultsButton = Nothing : gRunAsKiosk = False
    End Sub

    ''' <summary>
    ''' Finds the key field by control name; a missing control gives Nothing, and a control of
    ''' another type makes CType throw.
    ''' </summary>
    Private Shared Function KeyField(ByVal frm As Form) As swTextBox
        Return CType(frm.Controls("txtVisitId"), swTextBox)
    End Function

    <Fact> Public Sub KeyFieldHoldsCurrentVisit()
        Using frm As New swfrmWfStandard
            Assert.Equal("101", KeyField(frm).Text)
            Assert.Equal("visit_id", KeyField(frm).ZColumnName)
        End Using
    End Sub

    ''' <summary>
    ''' The key is expected to switch from visit 101 to case 7 only after Show has run the load.
    ''' </summary>
    <Fact> Public Sub LinkedFormKeysOnCaseOnceLoaded()
        Using frm As New frmLinked
            frm.Show()
            Assert.Equal("7", KeyField(frm).Text)
            Assert.Equal("case_id", KeyField(frm).ZColumnName)
        End Using
    End Sub

    <Fact> Public Sub LoadSetsNotesKeyAndAudit()
        ' Seeded with "x" so the test can tell that loading cleared it.
        gNotesMiscCode = "x"
        Using frm As New frmLinked
            frm.Show()
            Assert.Equal(101, gNotesMiscKey)
            Assert.Equal("", gNotesMiscCode)
            Assert.Equal(5, frm.AuditPatientId)
            Assert.Equal(7, frm.AuditCaseId)
        End Using
    End Sub

    <Fact> Public Sub ApplyDefaultsButtonReachesFormUntilDisposed()
        Using plain As New swfrmWfStandard
            Assert.Equal(AdditionalDetailsType.None, plain.ShowDetails)
        End Using
        ' The button is created only after the plain form is gone, so only frmLinked can attach to
        ' it; the click after Dispose must leave Applied at 1.
        gApplyDefaultsButton = New Button
        Dim frm As New frmLinked
        Assert.Equal(AdditionalDetailsType.Defaults, frm.ShowDetails)
        gApplyDefaultsButton.PerformClick()
        Assert.Equal(1, frm.Applied)
        frm.Dispose()
        gApplyDefaultsButton.PerformClick()
        Assert.Equal(1, frm.Applied)
    End Sub

    Private painted As Boolean

    ''' <summary>
    ''' Renders a new form to a bitmap; outside kiosk mode its back colour is set to black, so a
    ''' vertical gradient runs from white at the top to black at the bottom.
    ''' </summary>
    Private Function Paint() As Bitmap
        Using frm As New swfrmWfStandard
            If Not gRunAsKiosk Then frm.BackColor = Color.Black
            AddHandler frm.Paint, Sub() painted = True
            Dim bmp As New Bitmap(frm.Width, frm.Height)
            frm.DrawToBitmap(bmp, New Rectangle(Point.Empty, frm.Size))
            Return bmp
        End Using
    End Function

    <Fact> Public Sub PaintDrawsVerticalGradientOutsideKiosk()
        Dim bmp = Paint()
        Assert.True(painted)
        ' Red above 240 near the top and below 15 near the bottom shows the gradient runs top to
        ' bottom.
        Assert.True(bmp.GetPixel(10, 2).R > 240)
        Assert.True(bmp.GetPixel(10, bmp.Height - 2).R < 15)
    End Sub

    <Fact> Public Sub KioskPaintsWhiteWithoutPaintEvent()
        ' Set before Paint so the helper leaves BackColor unchanged and the expected colour is
        ' plain white.
        gRunAsKiosk = True
        Dim bmp = Paint()
        Assert.False(painted)
        Assert.Equal(Color.White.ToArgb, bmp.GetPixel(10, bmp.Height - 2).ToArgb)
    End Sub

    <Fact> Public Sub KioskFlowUpdateAnswersFalse()
        Using frm As New swfrmWfStandard
            ' Only the plain base form is checked, and it is expected to answer False.
            Assert.False(frm.KioskFlowUpdate())
        End Using
    End Sub
End Class
