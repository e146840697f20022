Imports solviLia.LocalDB

''' <summary>
''' Regras da base local: orde das táboas e tradución dos tipos de columna.
''' </summary>
Public Class BaseLocalTests

    <Test>
    Public Sub TableName_OrdenaPolNumero()
        ' The SortedDictionary orders its keys by TableName's own comparison, so the expected t1,
        ' t2, t3, t10, t12 shows a numeric order; a plain text order would put t10 and t12 before
        ' t2.
        Dim tablas As New SortedDictionary(Of TableName, String)
        For Each strName As String In {"t10", "t2", "t1", "t12", "t3"}
            tablas.Add(New TableName(strName), strName)
        Next
        CollectionAssert.AreEqual({"t1", "t2", "t3", "t10", "t12"}, tablas.Values)
    End Sub

    ''' <summary>
    ''' Each case gives type, key, extra, null flag and default, then the exact SQL expected for
    ''' table Tt1. For example, PRI with auto_increment adds IDENTITY and a constraint named
    ''' pk_Tt1_id, and the double space in the smallint case is part of the compared text.
    ''' </summary>
    <TestCase("int(10)", "PRI", "auto_increment", "NO", Nothing, "id integer IDENTITY CONSTRAINT pk_Tt1_id PRIMARY KEY NOT NULL")>
    <TestCase("int(4) unsigned", "", "", "NO", "0", "id smallint  DEFAULT 0 NOT NULL")>
    <TestCase("tinyint(1)", "", "", "YES", Nothing, "id tinyint NULL")>
    <TestCase("varchar(64)", "MUL", "", "NO", "x", "id nvarchar(64) DEFAULT 'x' NOT NULL")>
    <TestCase("enum('S','NO')", "", "", "NO", "S", "id nvarchar(2) DEFAULT 'S' NOT NULL")>
    <TestCase("decimal(10,2)", "", "", "YES", Nothing, "id numeric(10,2) NULL")>
    <TestCase("date", "", "", "YES", Nothing, "id datetime NULL")>
    <TestCase("mediumtext", "", "", "YES", Nothing, "id ntext NULL")>
    <TestCase("float", "", "", "YES", Nothing, "id float NULL")>
    <TestCase("bigint(20)", "", "", "YES", Nothing, "id ntext NULL")>
    Public Sub ColumnDefinition_ToSQL(strType As String, strKey As String, strExtra As String, strNull As String, strDefault As String, strEsperado As String)
        ' The constructor takes the default before extra and the null flag, which is not the
        ' TestCase order, so the arguments are reordered here.
        Dim col As New ColumnDefinition("id", strType, strKey, strDefault, strExtra, strNull)
        Assert.AreEqual(strEsperado, col.ToSQL("Tt1"))
    End Sub

End Class
