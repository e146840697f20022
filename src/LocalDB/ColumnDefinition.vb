' Turns one column's description, given as field, type, key, default, extra and null-flag text,
' into a typed definition and back into a column clause for CREATE TABLE. The constructor sorts
' the key and extra text into the enums and picks a .NET working type from the type text. ToSQL
' maps the same type text to a target column type, then adds DEFAULT, IDENTITY and either a
' primary key constraint or NULL/NOT NULL. Both methods test the type prefixes in the same order,
' so changing one mapping usually means changing the other.
Namespace LocalDB
Public Class ColumnDefinition
    Public Field As String
    Public WorkingType As Type
    Public TypeDH As String
    Public [Default] As Object
    Public Key As TypeKey
    Public Extra As TypeExtra
    Public [Null] As Boolean
    Public Sub New(strField As String, strType As String, strKey As Object, strDefault As Object, strExtra As Object, strNull As Object)
        Field = strField
        TypeDH = strType
        [Default] = strDefault
        ' Only PRI and MUL are recognised; any other non-empty key text is logged and treated as
        ' None, so the constructor never sets Unique.
        Select Case strKey
            Case "PRI" : Key = TypeKey.Primary
            Case "MUL" : Key = TypeKey.Multiple
            Case "" : Key = TypeKey.None
            Case Else : Utils.WriteLog(strKey, True, MsgBoxStyle.Information) : Key = TypeKey.None
        End Select

        ' Only auto_increment becomes AutoIncrement; any other non-empty extra text is logged and
        ' ignored.
        Select Case strExtra
            Case "auto_increment" : Extra = TypeExtra.AutoIncrement
            Case "" : Extra = TypeExtra.None
            Case Else : Utils.WriteLog(strExtra, True, MsgBoxStyle.Information) : Extra = TypeExtra.None
        End Select

        ' A column is nullable unless the flag is exactly NO.
        [Null] = (strNull <> "NO")

        ' String is the fallback and the prefixes decide the rest: int(11) unsigned and
        ' decimal(10,2) both give Integer, while plain int or bigint stays String.
        WorkingType = GetType(String)
        If TypeDH.StartsWith("int(4)") _
            OrElse TypeDH.StartsWith("smallint") _
            OrElse TypeDH.StartsWith("tinyint") _
            OrElse TypeDH.StartsWith("int(10)") _
            OrElse TypeDH.StartsWith("int(11)") _
            OrElse TypeDH.StartsWith("decimal") _
        Then
            WorkingType = GetType(Integer)
        ElseIf TypeDH = "date" Or TypeDH = "datetime" Then
            WorkingType = GetType(DateTime)
        End If
    End Sub
    Public Function ToSQL(strTable As String) As String
        ' DEFAULT is emitted only when a default value is present, neither DBNull nor Nothing;
        ' otherwise strDefault stays Nothing and adds nothing to the result.
        Dim strDefault As String = IIf(Not (TypeOf [Default] Is DBNull) AndAlso [Default] <> Nothing, " DEFAULT ", Nothing)
        Dim bNeedsQuotes As Boolean = False

        Dim strEnd As String
        Dim strFieldType As String = Nothing
        ' The text after the first closing parenthesis carries modifiers over. For example,
        ' int(11) unsigned becomes integer unsigned here and integer after the unsigned removal
        ' below.
        If TypeDH.StartsWith("int(4)") Or TypeDH.StartsWith("smallint") Then
            strFieldType = "smallint" & TypeDH.Substring(TypeDH.IndexOf(")") + 1)
        ElseIf TypeDH.StartsWith("tinyint") Then
            strFieldType = "tinyint" & TypeDH.Substring(TypeDH.IndexOf(")") + 1)
        ElseIf TypeDH.StartsWith("int(10)") Or TypeDH.StartsWith("int(11)") Then
            strFieldType = "integer" & TypeDH.Substring(TypeDH.IndexOf(")") + 1)
        ElseIf TypeDH.StartsWith("varchar") OrElse TypeDH.StartsWith("char") OrElse TypeDH.StartsWith("text") Then
            ' Character types keep their length under the n prefix, so varchar(50) gives
            ' nvarchar(50).
            strFieldType = "n" & TypeDH
            bNeedsQuotes = True
        ElseIf TypeDH.StartsWith("enum") Then
            'intervalos
            Dim iSize As Integer
            ' Sizes the column to the longest value: enum('a','bcd') gives the list a,bcd, so
            ' iSize is 3 and the type is nvarchar(3).
            Dim vals As Object = TypeDH.Substring(TypeDH.IndexOf("(") + 1)
            vals = vals.substring(0, vals.indexof(")")).replace("'", Nothing). _
            split(",")
            iSize = 0
            For Each strVal As String In vals
                If strVal.Length > iSize Then iSize = strVal.Length
            Next
            strFieldType = String.Format("nvarchar({0}){1}", iSize, TypeDH.Substring(TypeDH.IndexOf(")") + 1))
            bNeedsQuotes = True
        ElseIf TypeDH.StartsWith("decimal") Then
            ' Keeps precision and scale, so decimal(10,2) gives numeric(10,2).
            strFieldType = "numeric" & TypeDH.Substring(TypeDH.IndexOf("("))
        ElseIf TypeDH = "date" Or TypeDH = "datetime" Then
            strFieldType = "datetime"
            bNeedsQuotes = True
        ElseIf TypeDH.StartsWith("set") Or TypeDH = "mediumtext" Or TypeDH = "longtext" Then
            strFieldType = "ntext"
            bNeedsQuotes = True
        ElseIf TypeDH = "float" Then
            strFieldType = TypeDH 'sen lonxitude nin precisión
        Else
            ' Any other type keeps String as its working type, so its values are stored as text.
            Utils.WriteLog(TypeDH, True, MsgBoxStyle.Information)
            strFieldType = "ntext"
            bNeedsQuotes = True
        End If

        If strDefault <> Nothing Then
            ' Quoted types get the default inside single quotes, as in DEFAULT 'x'; numeric types
            ' get it bare.
            If bNeedsQuotes Then
                strDefault &= "'" & [Default] & "'"
            Else
                strDefault &= [Default]
            End If
        End If

        strFieldType = strFieldType.Replace("unsigned", Nothing)
        strEnd = IIf(Not [Null], " NOT", Nothing) & " NULL"
        ' A primary key replaces the NULL clause with a named constraint. For an auto-increment
        ' int(11) field id in table tbl, the result is id integer IDENTITY CONSTRAINT pk_tbl_id
        ' PRIMARY KEY NOT NULL.
        Return (Field & " " & strFieldType) & strDefault & IIf(Extra = TypeExtra.AutoIncrement, " IDENTITY", Nothing) &
            IIf(Key = TypeKey.Primary, String.Format(" CONSTRAINT pk_{0}_{1} PRIMARY KEY NOT NULL", strTable, Field), strEnd)
    End Function
    Public Enum TypeKey
        Primary
        Multiple
        Unique
        None
    End Enum
    Public Enum TypeExtra
        AutoIncrement
        None
    End Enum
End Class
End Namespace
