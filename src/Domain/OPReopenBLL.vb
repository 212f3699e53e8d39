Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Reopening of outpatient visits whose billing is closed, against the hospital database
    ''' (connection string "CAS" in web.config).
    ''' </summary>
    Public Class OPReopenBLL

        ''' <summary>
        ''' One row per doctor of the patient's latest visit, closed and open alike, with the
        ''' patient's name and photo, the visit date and the insurer; no rows when the patient has
        ''' no visit.
        ''' </summary>
        Public Function GetVisitCloseList(ByVal patientNo As String) As DataTable
            Return Fill("SELECT p.ptc_ptname, v.vsd_date, i.inc_desc, p.ptphoto, c.vsc_slnouniq, c.do_code, c.vsc_billstatus, d.do_name AS docname" &
                        " FROM visit_doctor c JOIN visit v ON v.vsd_id = c.vsd_id JOIN patient p ON p.pt_no = v.pt_no" &
                        " JOIN doctor d ON d.do_code = c.do_code LEFT JOIN insurance_company i ON i.inc_code = v.inc_code" &
                        " WHERE c.vsd_id = (SELECT vsd_id FROM visit WHERE pt_no = ? ORDER BY vsd_date DESC, vsd_id DESC LIMIT 1)" &
                        " ORDER BY c.vsc_slnouniq", patientNo)
        End Function

        ''' <summary>
        ''' The bill status of one doctor's visit row, with the database's current date and time as
        ''' sysdate.
        ''' </summary>
        Public Function GetBillstatus(ByVal doCode As String, ByVal vscSlnoUniq As String) As DataTable
            Return Fill("SELECT vsc_billstatus, LOCALTIMESTAMP(0) AS sysdate FROM visit_doctor WHERE do_code = ? AND vsc_slnouniq = CAST(? AS integer)", doCode, vscSlnoUniq)
        End Function

        ''' <summary>
        ''' In one transaction, opens the billing of a closed doctor's visit row again and records
        ''' the reopening at reopenedAt ("dd/MM/yyyy hh:mm:ss tt"). False when no closed row was found.
        ''' </summary>
        Public Function SaveReopenEntry(ByVal doCode As String, ByVal vscSlnoUniq As String, ByVal reopenedAt As String, ByVal visit As VisitDto) As Boolean
            Using connection As OdbcConnection = Open(), transaction As OdbcTransaction = connection.BeginTransaction()
                If Command(connection, transaction, "UPDATE visit_doctor SET vsc_billstatus = 'N' WHERE do_code = ? AND vsc_slnouniq = CAST(? AS integer) AND vsc_billstatus = 'Y'",
                           doCode, vscSlnoUniq).ExecuteNonQuery() = 0 Then
                    Return False
                End If
                Command(connection, transaction, "INSERT INTO visit_reopen (do_code, vsc_slnouniq, pt_no, mh_code, us_code, reopened_at)" &
                        " VALUES (?, CAST(? AS integer), ?, ?, ?, to_timestamp(?, 'DD/MM/YYYY HH12:MI:SS AM'))",
                        doCode, vscSlnoUniq, visit.pt_No, visit.mh_Code, visit.us_Code, reopenedAt).ExecuteNonQuery()
                transaction.Commit()
                Return True
            End Using
        End Function

        Private Function Fill(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            Using connection As OdbcConnection = Open(), adapter As New OdbcDataAdapter(Command(connection, Nothing, sql, values))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        Private Function Open() As OdbcConnection
            Dim connection As New OdbcConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            connection.Open()
            Return connection
        End Function

        Private Function Command(ByVal connection As OdbcConnection, ByVal transaction As OdbcTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As OdbcCommand
            Dim cmd As New OdbcCommand(sql, connection, transaction)
            For Each value As Object In values
                cmd.Parameters.AddWithValue("?", value)
            Next
            Return cmd
        End Function
    End Class
End Namespace
