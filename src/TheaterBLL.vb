Namespace Cylaza.Mediware.CAS.Domain
    Public Class TheaterBLL
        Private Function Query(ByVal sql As String, ByVal value As String) As DataTable
            Dim dt As New DataTable
            Using da As New NpgsqlDataAdapter(sql, ConfigurationManager.ConnectionStrings("Theatre").ConnectionString)
                ' Nothing becomes DBNull, so the comparison is against NULL and matches no row,
                ' which gives an empty table. Each query names its single parameter @value.
                da.SelectCommand.Parameters.AddWithValue("value", If(CObj(value), DBNull.Value))
                da.Fill(dt)
            End Using
            Return dt
        End Function

        Public Function GetPendingApprovalRequestsDetails(ByVal tbSlno As String) As DataTable
            ' The ::numeric cast makes a non-numeric serial fail the whole query, and the
            ' error-logging test relies on that.
            Return Query("SELECT TBC_TYPE, TypeName, ResType, Status FROM TheatreBookingApproval WHERE TBC_SLNO = @value::numeric ORDER BY TBC_ID", tbSlno)
        End Function

        Public Function RetrieveApprovalBookingAlertParameters(ByVal hoCode As String) As DataTable
            ' Gives one settings row for the hospital, or an empty table when none exists.
            Return Query("SELECT * FROM HospitalConfig WHERE MHC_HOCODE = @value", hoCode)
        End Function
    End Class
End Namespace
