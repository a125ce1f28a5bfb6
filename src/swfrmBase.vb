Namespace Global.Melralin.Solutions.swfrmBase
    ''' <summary>
    ''' Read through ShowDetails; the tests expect Defaults for a form linked to a case and None
    ''' otherwise.
    ''' </summary>
    Public Enum AdditionalDetailsType
        None
        Defaults
    End Enum

    Public Class swfrmBase
        Inherits Form
        ''' <summary>
        ''' Created along with the form, so derived forms can fill it without first checking for
        ''' Nothing.
        ''' </summary>
        Protected myDataset As New DataSet
        Public Property ShowDetails() As AdditionalDetailsType
        Public Property AuditPatientId() As Integer
        Public Property AuditCaseId() As Integer

        Public Overridable Function LoadStart(ByVal bNew As Boolean) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' When an override of LoadStart returns False, MyBase.OnLoad is skipped, so no Load event
        ''' handlers run.
        ''' </summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If LoadStart(True) Then MyBase.OnLoad(e)
        End Sub
    End Class
End Namespace
