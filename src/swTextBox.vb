Namespace Global.Melralin.Solutions.swWindowControls
    ''' <summary>
    ''' A TextBox that carries binding details; the tests read ZColumnName to see which key column
    ''' the field holds, such as "visit_id".
    ''' </summary>
    Public Class swTextBox
        Inherits TextBox
        Public Property ZColumnName() As String
        Public Property ZTableName() As String
        Public Property ZDataType() As String
        Public Property ZControlId() As Integer
        Public Property ZIsKey() As Boolean
    End Class
End Namespace
