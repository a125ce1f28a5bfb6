Imports Melralin.Solutions.globals.swglobals
Imports Melralin.Solutions.swWindowControls

' Plays the shell's part: sets the current patient, visit and case, owns the global
' Apply Defaults button and hosts a form derived from swfrmWfStandard.
Module Shell
    ''' <summary>
    ''' Sets the globals before the hosted form is created, so the values are already in place when
    ''' that form is built and loaded.
    ''' </summary>
    Sub Main(ByVal args() As String)
        gnCurrentPatientId = 1 : gnCurrentVisitId = 101 : gnCurrentCaseId = 7
        ' Kiosk mode is on only when one argument equals "kiosk" exactly, because Contains
        ' compares whole elements with case, so "--kiosk" or "Kiosk" does not count.
        gRunAsKiosk = args.Contains("kiosk")
        Dim window As New Form With {.Text = "Shell", .ClientSize = New Size(512, 372)}
        ' The button is created before frmExample, so that the case-linked form can attach to it
        ' while it is built, as the tests' button check relies on.
        gApplyDefaultsButton = New Button With {.Text = "Apply Defaults", .Dock = DockStyle.Bottom}
        window.Controls.Add(gApplyDefaultsButton)
        ' TopLevel False lets the form sit as a child control of the shell window, and such a
        ' child must be made visible itself.
        window.Controls.Add(New frmExample With {.TopLevel = False, .Visible = True})
        Application.Run(window)
    End Sub
End Module

Public Class frmExample
    Inherits Melralin.Solutions.swfrmWfStandard.swfrmWfStandard
    Friend WithEvents txtDefault As swTextBox

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        txtDefault = New swTextBox With {.Location = New Point(20, 20), .Width = 200}
        Controls.Add(txtDefault)
        ZLinkedToCase = True
    End Sub

    ''' <summary>
    ''' Runs when the shell's Apply Defaults button is clicked, once the base form has hooked the
    ''' button for this case-linked form.
    ''' </summary>
    Public Overrides Sub ApplyDefaults(ByVal sender As Object, ByVal e As EventArgs)
        txtDefault.Text = "Defaults applied"
    End Sub
End Class
