Imports System.Data.SqlClient
Imports Xunit

''' <summary>
''' DF's stored-procedure helpers through the program's own SqlClient, against the SQL Server stand-in on
''' 127.0.0.1:14330 and MariaDB with db/*.sql and stubs/seed.sql (stubs/start.sh starts and loads them).
''' </summary>
Public Class DbHelperTests

    ''' <summary>
    ''' Initial Catalog sets the default database, so an unqualified procedure name such as
    ''' USP_User_JobLog_INSERT is looked up there, while the echo procedure is always named with its
    ''' own database.
    ''' </summary>
    Private Const ConnectionString As String = "User ID=quariza; Password=test; Initial Catalog=CRM_FoodDB; Data Source=127.0.0.1,14330"
    ''' <summary>
    ''' The scalar and data-row tests both depend on seed rows stored under this company key.
    ''' </summary>
    Private Const CompanyKey As String = "0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01"

    ' A scratch procedure that echoes one value of each type the code sends, created in a database of its own.
    Private Const EchoProcedure As String =
        "CREATE OR REPLACE PROCEDURE QuarizaDbTests.USP_DbTest_Echo(IN EstimateIdx INT, IN BigIdx BIGINT, IN Amount DECIMAL(18,2), " &
        "IN Ratio DOUBLE, IN Title VARCHAR(100), IN RegDate DATETIME, IN UseTF TINYINT(1), IN Photo BLOB, IN Memo VARCHAR(100), IN GoodsIdxTB LONGTEXT) " &
        "BEGIN SELECT EstimateIdx, BigIdx, Amount, Ratio, Title, RegDate, UseTF, Photo, IFNULL(Memo, '(none)') AS Memo, " &
        "(SELECT SUM(t.GoodsIdx * t.MemberIdx) FROM JSON_TABLE(GoodsIdxTB, '$[*]' COLUMNS (GoodsIdx INT PATH '$[0]', TargetDate DATETIME PATH '$[1]', " &
        "TargetInt INT PATH '$[2]', MemberIdx INT PATH '$[3]')) t WHERE t.TargetInt = DATE_FORMAT(t.TargetDate, '%Y%m%d')) AS GoodsTotal; END"

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one; IF NOT EXISTS and
    ''' CREATE OR REPLACE let it run again on a database that already holds both objects.
    ''' </summary>
    Public Sub New()
        Using cn As New SqlConnection(ConnectionString)
            cn.Open()
            ' The database statement must come first, because the procedure is created inside it.
            For Each strSql As String In {"CREATE DATABASE IF NOT EXISTS QuarizaDbTests", EchoProcedure}
                Using cmd As New SqlCommand(strSql, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SelectThroughDbDotDotNameKeepsEveryParameterAndColumnType()
        ' The column order matters more than the names: the procedure reads each row by position,
        ' $[0] to $[3], as GoodsIdx, TargetDate, TargetInt, MemberIdx.
        Dim dtGoods As New DataTable
        dtGoods.Columns.Add("GoodsIdx", GetType(Integer))
        dtGoods.Columns.Add("TargetDate", GetType(Date))
        dtGoods.Columns.Add("TargetInt", GetType(Integer))
        dtGoods.Columns.Add("MemberIdx", GetType(Integer))
        ' TargetInt equals TargetDate written as yyyymmdd, so both rows pass the procedure's
        ' filter, and GoodsTotal becomes 7×3 + 8×3 = 21 + 24 = 45.
        dtGoods.Rows.Add(7, #12/15/2026#, 20261215, 3)
        dtGoods.Rows.Add(8, #12/16/2026#, 20261216, 3)

        ' The two-dot name leaves the schema part empty; the test expects the helper to reach the
        ' procedure in QuarizaDbTests through it and to pass each parameter with its .NET type.
        Dim dt As DataTable = DF.fnGetExecProcSELECT(False, ConnectionString, "DbHelperTests", "QuarizaDbTests..USP_DbTest_Echo",
                                                     New SqlParameter("@EstimateIdx ", 42),
                                                     New SqlParameter("@BigIdx", 9876543210L),
                                                     New SqlParameter("@Amount", 1234.56D),
                                                     New SqlParameter("@Ratio", 0.5),
                                                     New SqlParameter("@Title", "한글 제목"),
                                                     New SqlParameter("@RegDate", #12/15/2026 1:45:30 PM#),
                                                     New SqlParameter("@UseTF", True),
                                                     New SqlParameter("@Photo", New Byte() {1, 2, 250}),
                                                     New SqlParameter("@GoodsIdxTB", dtGoods))

        ' Each check below also asserts the exact CLR type, so a value that comes back as another
        ' type fails even when it compares equal, for example a Long in place of an Integer or a
        ' byte in place of a Boolean.
        Assert.Equal(1, dt.Rows.Count)
        Dim dr As DataRow = dt.Rows(0)
        Assert.Equal(42, Assert.IsType(Of Integer)(dr("EstimateIdx")))
        Assert.Equal(9876543210L, Assert.IsType(Of Long)(dr("BigIdx")))
        Assert.Equal(1234.56D, Assert.IsType(Of Decimal)(dr("Amount")))
        Assert.Equal(0.5, Assert.IsType(Of Double)(dr("Ratio")))
        Assert.Equal("한글 제목", Assert.IsType(Of String)(dr("Title")))
        Assert.Equal(#12/15/2026 1:45:30 PM#, Assert.IsType(Of Date)(dr("RegDate")))
        Assert.True(Assert.IsType(Of Boolean)(dr("UseTF")))
        Assert.Equal(New Byte() {1, 2, 250}, Assert.IsType(Of Byte())(dr("Photo")))
        ' @Memo is left out: it arrives as NULL and the procedure's default applies.
        Assert.Equal("(none)", dr("Memo"))
        ' The table-valued parameter's rows, by column order.
        Assert.Equal(45D, dr("GoodsTotal"))
    End Sub

    <Fact>
    Public Sub ScalarReturnsTheIdOfTheJobLogRowItInserted()
        ' @MemberIdx sends an explicit NULL. This is not the same as leaving the parameter out,
        ' which the echo test does with @Memo.
        Dim objId As Object = DF.fnGetExecProcScalar(False, ConnectionString, "DbHelperTests", "USP_User_JobLog_INSERT",
                                                     New SqlParameter("@CompanyKey", CompanyKey),
                                                     New SqlParameter("@UserIdx", 1),
                                                     New SqlParameter("@MeText", "DbHelperTests"),
                                                     New SqlParameter("@JobLogDiv", "2"),
                                                     New SqlParameter("@JobMemo", "로그인"),
                                                     New SqlParameter("@MemberIdx", DBNull.Value),
                                                     New SqlParameter("@EtcMemo", ""))

        ' A missing result fails too: CInt of Nothing gives 0, and CInt of DBNull throws.
        Assert.True(CInt(objId) > 0)
    End Sub

    <Fact>
    Public Sub DataRowThroughThreePartNameReadsTheSeededAuthCode()
        ' Here the name has all three parts (database, schema, procedure), which is the other name
        ' form the helper must resolve.
        Dim dr As DataRow = DF.fnGetExecProcDataRow(False, ConnectionString, "DbHelperTests", "CRM_FoodDB.dbo.USP_Member_SELECT_FOR_AuthCode",
                                                    New SqlParameter("@CompanyKey", CompanyKey),
                                                    New SqlParameter("@MemberIdx", 1))

        ' Reading from dr checks two things at once: that the seeded member's row is found, and
        ' that its value is correct.
        Assert.Equal("M0000001", dr("CisoAuth"))
    End Sub

    <Fact>
    Public Sub ParameterTheProcedureLacksFailsWithTheServersMessage()
        ' ThrowsAny accepts whatever wrapper type the helper throws. The assertions below pin only
        ' its message and the inner exception.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(
            Sub() DF.fnGetExecProcSELECT(False, ConnectionString, "DbHelperTests", "QuarizaDbTests..USP_DbTest_Echo",
                                         New SqlParameter("@EstimateIdx", 1), New SqlParameter("@NoSuchParameter", 2)))

        ' The helper's catch must keep its own name as the message prefix.
        Assert.StartsWith("fnGetExecProcSELECT Error:", ex.Message)
        ' The server's SqlException must survive as InnerException, with the unknown parameter
        ' named in its message.
        Assert.Contains("@NoSuchParameter", Assert.IsType(Of SqlException)(ex.InnerException).Message)
    End Sub

End Class
