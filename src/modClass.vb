''' <summary>
''' Builds text fragments of class source from a table name and from column name/type pairs: a class
''' header that opens with a brace, and getter and setter method blocks. Callers concatenate these
''' strings themselves.
''' </summary>
Module modClass
    Public Function GetClassName(ByVal strTableName As String) As String
        ' For "Orders" this yields a header ending " cls_Orders{" with no trailing newline, unlike
        ' the getter and setter blocks.
        Return U.JK("Public") & " " & U.JK("class") & " cls_" & strTableName & "{"
    End Function
    Public Function GetGetters(ByVal strcolName As String, ByVal strDataType As String) As String
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine(U.PD(1) & U.JK("Public") & " " & strDataType & " Get" & strcolName & "() {")
        sb.AppendLine(U.PD(2) & U.JK("Return") & " " & strcolName & ";")
        sb.AppendLine(U.PD(1) & "}")
        Return sb.ToString
    End Function
    Public Function GetSetters(ByVal strColName As String, ByVal strDataType As String) As String
        Dim sb As New System.Text.StringBuilder
        ' The parameter has the same name as the column, so the next line uses "this." to assign
        ' to the field.
        sb.AppendLine(U.PD(1) & U.JK("Public") & " void Set" & strColName & "(" & strDataType & "  " & strColName & ") {")
        sb.AppendLine(U.PD(2) & "this." & strColName & " = " & strColName & ";")
        sb.AppendLine(U.PD(1) & "}")

        Return sb.ToString
    End Function

End Module
