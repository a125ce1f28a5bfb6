Namespace Global.Melralin.Solutions.globals
    ''' <summary>
    ''' State shared by the shell and the forms; values persist between forms, so tests must set the
    ''' ones they read.
    ''' </summary>
    Public Module swglobals
        Public gApplyDefaultsButton As Button
        Public gnCurrentPatientId As Integer
        Public gnCurrentVisitId As Integer
        Public gnCurrentCaseId As Integer
        Public gNotesMiscKey As Integer
        Public gNotesMiscCode As String
        Public gRunAsKiosk As Boolean

        ''' <summary>
        ''' Fills the whole client area with a gradient from white to the control's BackColor in the
        ''' given direction; with Vertical and a black form the top row is near white and the bottom
        ''' near black.
        ''' </summary>
        Public Sub DrawGradientFromPaint(ByVal e As PaintEventArgs, ByVal ctl As Control, ByVal mode As Drawing2D.LinearGradientMode)
            Using brush As New Drawing2D.LinearGradientBrush(ctl.ClientRectangle, Color.White, ctl.BackColor, mode)
                e.Graphics.FillRectangle(brush, ctl.ClientRectangle)
            End Using
        End Sub
    End Module
End Namespace
