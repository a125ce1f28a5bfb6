Imports Melralin.Solutions.globals.swglobals

Partial Public Class swfrmWfStandard
    Inherits Melralin.Solutions.swfrmBase.swfrmBase

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not gApplyDefaultsButton Is Nothing Then
                RemoveHandler gApplyDefaultsButton.Click, AddressOf ApplyDefaults
            End If
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtVisitId As Melralin.Solutions.swWindowControls.swTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtVisitId = New Melralin.Solutions.swWindowControls.swTextBox()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtVisitId
        '
        Me.txtVisitId.Location = New System.Drawing.Point(400, 296)
        Me.txtVisitId.Name = "txtVisitId"
        Me.txtVisitId.TabIndex = 0
        Me.txtVisitId.Text = "SwTextBox1"
        Me.txtVisitId.Visible = False
        Me.txtVisitId.ZColumnName = "visit_id"
        Me.txtVisitId.ZControlId = 999
        Me.txtVisitId.ZDataType = "Number"
        Me.txtVisitId.ZIsKey = True
        Me.txtVisitId.ZTableName = Nothing
        '
        'swfrmWfStandard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(512, 342)
        Me.Controls.Add(Me.txtVisitId)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "swfrmWfStandard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Controls.SetChildIndex(Me.txtVisitId, 0)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
