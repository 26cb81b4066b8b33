Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>The lab portal's users, hospitals, reference hospitals and customers, in PostgreSQL (App_Data/schema.sql).</summary>
    Public Class LabPortalBLL
        ''' <summary>
        ''' The left join keeps users whose RH_CODE matches no reference hospital, with
        ''' RefHospitalName left null. The column aliased type repeats LPC_USERTYPE. The trailing
        ''' space lets a WHERE clause be appended directly.
        ''' </summary>
        Private Const UserQuery As String = "SELECT LABPORTALUSER.*, LABPORTALUSER.LPC_USERTYPE AS type, REFHOSPITAL.RHC_DESC AS RefHospitalName " &
            "FROM LABPORTALUSER LEFT JOIN REFHOSPITAL ON REFHOSPITAL.RH_CODE = LABPORTALUSER.RH_CODE "

        ''' <summary>
        ''' Each call opens a new connection from the LabPortal connection string. The caller owns
        ''' it and must dispose it, as Query, Execute and the sign-in handler do with Using.
        ''' </summary>
        Public Shared Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("LabPortal").ConnectionString)
            con.Open()
            Return con
        End Function

        ''' <summary>
        ''' Loads every row into the DataTable before Using disposes the reader, command and
        ''' connection, so the returned table stays usable after the connection closes.
        ''' </summary>
        Private Function Query(sql As String, ParamArray values() As Object) As DataTable
            Using con = OpenConnection(), cmd = Command(con, sql, values), reader = cmd.ExecuteReader()
                Dim dt As New DataTable
                dt.Load(reader)
                Return dt
            End Using
        End Function

        ''' <summary>
        ''' True only when at least one row changed, so an UPDATE or DELETE that matches no row
        ''' returns False instead of throwing.
        ''' </summary>
        Private Function Execute(sql As String, ParamArray values() As Object) As Boolean
            Using con = OpenConnection(), cmd = Command(con, sql, values)
                Return cmd.ExecuteNonQuery() > 0
            End Using
        End Function

        ''' <summary>A command whose @p0, @p1 ... take the values in order.</summary>
        Private Shared Function Command(con As NpgsqlConnection, sql As String, values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            ' Parameter names follow array position, so values(2) binds to @p2, and Nothing is
            ' sent as DBNull.Value, that is SQL NULL. A parameter is added for every value,
            ' whether the SQL uses it or not.
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' <summary>The user whose LPN_SLNO is code; without a code, the users that whereClause selects.</summary>
        Public Function GetLPUsers(code As String, whereClause As String) As DataTable
            ' VB compares Nothing as equal to an empty string here, so both take the whereClause
            ' path, which must be empty or start with WHERE. A code that isn't a whole number
            ' makes CInt throw.
            If code <> "" Then Return Query(UserQuery & "WHERE LABPORTALUSER.LPN_SLNO = @p0", CInt(code))
            Return Query(UserQuery & whereClause & " ORDER BY LABPORTALUSER.LPN_SLNO")
        End Function

        Public Function GetHospital() As DataTable
            Return Query("SELECT MH_CODE, MHC_DESC FROM HOSPITAL ORDER BY MHC_DESC")
        End Function

        ''' <summary>All reference hospitals, or the one whose RH_CODE is rhCode.</summary>
        Public Function GetReferenceHospital(rhCode As String) As DataTable
            ' The same @p0 is tested twice. An empty rhCode makes the first test true and returns
            ' every row, while Nothing becomes NULL, both tests yield NULL and no row returns.
            Return Query("SELECT RH_CODE, RHC_DESC FROM REFHOSPITAL WHERE @p0 = '' OR RH_CODE = @p0 ORDER BY RHC_DESC", rhCode)
        End Function

        ''' <summary>All customers, or those of the reference hospital rhCode; CustID is the second column.</summary>
        Public Function GetCustomer(rhCode As String) As DataTable
            Return Query("SELECT Name, CustID, RH_CODE FROM CUSTOMER WHERE @p0 = '' OR RH_CODE = @p0 ORDER BY Name", rhCode)
        End Function

        ''' <summary>Links the customer custId to the reference hospital rhCode.</summary>
        Public Function AddCustomer(custId As String, rhCode As String) As Boolean
            ' Argument order differs from placeholder order: custId is @p0 in the WHERE and rhCode
            ' is @p1 in the SET. A CustID that matches no row returns False.
            Return Execute("UPDATE CUSTOMER SET RH_CODE = @p1 WHERE CustID = @p0", custId, rhCode)
        End Function

        ''' <summary>Adds the user, or updates the one whose LPN_SLNO it carries.</summary>
        Public Function SaveLPUserDetails(user As LabPortalUserDto) As Boolean
            With user
                ' The order must match Columns and Placeholders one to one. LPN_SLNO goes last as
                ' @p15, which only the UPDATE uses, and CInt rounds the Double, taking an exact
                ' half to the even neighbour.
                Dim values() As Object = { .LPC_Name, .LPC_password, .LPC_Mobile, .LPC_Email, .LPC_DisplayName, .LPC_UserType, .LPN_Active,
                    .US_CODE, .RH_CODE, .MhCode, .LPC_DASHBOARD, .LPC_LABPRINT, .LPC_LABRESULT, .LPC_LABDUPLPRINT, .LPC_REPORTS, CInt(.LPN_SLNO)}
                Const Columns As String = "LPC_NAME, LPC_PASSWORD, LPC_MOBILE, LPC_EMAIL, LPC_DISPLAYNAME, LPC_USERTYPE, LPN_ACTIVE, " &
                    "US_CODE, RH_CODE, MH_CODE, LPC_DASHBOARD, LPC_LABPRINT, LPC_LABRESULT, LPC_LABDUPLPRINT, LPC_REPORTS"
                Const Placeholders As String = "@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14"
                ' Zero marks a new user: the INSERT leaves LPN_SLNO out of its column list. Any
                ' other number updates the row with that number through PostgreSQL's row-valued
                ' SET.
                If .LPN_SLNO = 0 Then Return Execute("INSERT INTO LABPORTALUSER (" & Columns & ") VALUES (" & Placeholders & ")", values)
                Return Execute("UPDATE LABPORTALUSER SET (" & Columns & ") = ROW(" & Placeholders & ") WHERE LPN_SLNO = @p15", values)
            End With
        End Function

        Public Function DeleteUser(code As String) As Boolean
            Return Execute("DELETE FROM LABPORTALUSER WHERE LPN_SLNO = @p0", CInt(code))
        End Function
    End Class
End Namespace
