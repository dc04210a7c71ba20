Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' Patient assessment queries, read from PostgreSQL through the "CAS" connection string.
    ''' </summary>
    Public Class PAssessmentBLL

        ''' <summary>
        ''' One row per admission at the hospital that has no discharge date, with that
        ''' admission's latest assessment and DateDif, the whole days from admission to today.
        ''' A non-empty patient or IP number narrows the list to that patient or admission.
        ''' </summary>
        Public Function GetFinalAssessmentOfInPatients(ByVal ptNo As String, ByVal hoCode As String, ByVal ipNo As String) As DataTable
            Const sql As String =
                "SELECT DISTINCT ON (i.IP_NO) a.PAN_CODE, i.PT_NO, i.IP_NO, a.PAD_ASMTDATE, a.PAC_ASSESSMENTPENDING, " &
                "p.PTC_PTNAME, CURRENT_DATE - i.IPD_ADMDATE AS DateDif, a.PAN_PNROOMDAYS, r.RCC_DESC, a.PAC_PAYCASH, a.PAN_APPROVALDAY " &
                "FROM INPATIENT i JOIN PATIENT p ON p.PT_NO = i.PT_NO JOIN PASSESSMENT a ON a.IP_NO = i.IP_NO " &
                "LEFT JOIN ROOMCATEGORY r ON r.RC_NO = a.RC_NO " &
                "WHERE i.IPC_HOCODE = @hoCode AND i.IPD_DISCHDATE IS NULL " &
                "AND (@ptNo = '' OR i.PT_NO = @ptNo) AND (@ipNo = '' OR i.IP_NO = @ipNo) " &
                "ORDER BY i.IP_NO, a.PAD_ASMTDATE DESC, a.PAN_CODE DESC"
            Dim table As New DataTable
            Using connection As New Npgsql.NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString),
                  command As New Npgsql.NpgsqlCommand(sql, connection)
                command.Parameters.AddWithValue("hoCode", hoCode)
                command.Parameters.AddWithValue("ptNo", ptNo)
                command.Parameters.AddWithValue("ipNo", ipNo)
                connection.Open()
                Using reader = command.ExecuteReader()
                    table.Load(reader)
                End Using
            End Using
            Return table
        End Function
    End Class
End Namespace
