' Converts a value read from the database into a plain .NET value, picking the conversion by
' matching the runtime type's name against a fixed list.
Namespace DB
Public Module ConnectionUtils
    Public Enum TypeSintaxSQL
        Insert = 0
        Update = 1
        Delete = 2
    End Enum

    Function GetValue(ByVal o As Object) As Object
        ' o must not be Nothing, since its type is read first.
        Select Case o.GetType.ToString
            Case GetType(Integer).ToString, GetType(Single).ToString, GetType(Decimal).ToString, GetType(String).ToString, GetType(Int32).ToString, GetType(Int16).ToString, GetType(Boolean).ToString, GetType(DateTime).ToString
                Return o

            Case GetType(DBNull).ToString
                Return Nothing

            Case GetType(SqlTypes.SqlDateTime).ToString
                ' Uses late-bound SqlDateTime members; null or out-of-range values give Nothing,
                ' and milliseconds are dropped.
                If o.IsNull Or Not o.IsValidDateTime Then Return Nothing
                Return New DateTime(o.Year, o.Month, o.Day, o.Hour, o.Minute, o.Second)

            Case GetType(Double).ToString
                Return Utils.SafeCDec(o)

            Case GetType(SByte).ToString, GetType(Int64).ToString
                Return Utils.SafeCInt(o, False)

            ' A Byte is read as a Boolean.
            Case GetType(Byte).ToString
                Return Utils.SafeCBoolean(o)

            Case Else
                ' Unlisted types are logged and yield Nothing.
                Utils.WriteLog("Connection --> GetValue --> NOT FOUND: " & o.GetType.ToString, True, MsgBoxStyle.Information)
        End Select

        Return Nothing
    End Function

End Module
End Namespace
