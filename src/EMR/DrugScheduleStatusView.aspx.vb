''' <summary>
''' Code-behind of ~/EMR/DrugScheduleStatusView.aspx: the base of the precompiled page class, with
''' the controls that the page class builds.
''' </summary>
Partial Public Class EMR_InvestigationStatusView
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The page class fills these fields from the markup; btnSearch_Click reads the dates from
    ''' hidFromDate and hidToDate, not from txtDateFrom and txtDateTo.
    ''' </summary>
    Protected WithEvents ScriptManager1 As ScriptManager
    Protected WithEvents updateProgress1 As UpdateProgress
    Protected WithEvents txtPatientID As HtmlInputText
    Protected WithEvents txtPatientName As HtmlInputText
    Protected WithEvents cmbStatus As HtmlSelect
    Protected WithEvents chkDate As HtmlInputCheckBox
    Protected WithEvents txtDateFrom As HtmlInputText
    Protected WithEvents txtDateTo As HtmlInputText
    Protected WithEvents hidFromDate As HtmlInputHidden
    Protected WithEvents hidToDate As HtmlInputHidden
    Protected WithEvents btnSearch As Button
    Protected WithEvents divPatSearch As HtmlGenericControl
    Protected WithEvents UpdatePanel1 As UpdatePanel
    Protected WithEvents grdResults As GridView
    Protected WithEvents divItemSelection As HtmlGenericControl
    Protected WithEvents updPanel1 As UpdatePanel
    Protected WithEvents form1 As HtmlForm

    ''' <summary>
    ''' Lists one row per admission that has a drug schedule matching the filled search fields.
    ''' </summary>
    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        ' WHERE 1 = 1 lets each filter below be appended as " AND ..." whether or not an earlier
        ' one was. DISTINCT folds the drug_schedule rows of one admission that agree in all nine
        ' columns into one row.
        Dim sql As New StringBuilder("SELECT DISTINCT pt_no, ip_no, PatientName, Age, Gender, RMC_DESC, BDC_NO, doc_name, AdmitDate FROM drug_schedule WHERE 1 = 1")
        ' Both date parses share this variable; each successful parse overwrites it just before
        ' AddWithValue boxes it, so @from and @to keep their own values.
        Dim day As Date
        Using connection As New MySqlConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString),
              command As New MySqlCommand("", connection)
            If txtPatientID.Value <> "" Then
                sql.Append(" AND pt_no = @pt_no")
                command.Parameters.AddWithValue("@pt_no", txtPatientID.Value)
            End If
            If txtPatientName.Value <> "" Then
                ' The wildcards are added in SQL, so the search matches substrings: "nai" matches
                ' any name containing it. A % or _ typed by the user still acts as a LIKE
                ' wildcard.
                sql.Append(" AND PatientName LIKE CONCAT('%', @name, '%')")
                command.Parameters.AddWithValue("@name", txtPatientName.Value)
            End If
            ' "0" adds no status filter, so every status is listed.
            If cmbStatus.Value <> "0" Then
                sql.Append(" AND status = @status")
                command.Parameters.AddWithValue("@status", cmbStatus.Value)
            End If
            ' A bound applies only when chkDate is checked and its hidden value is exactly
            ' dd/MM/yyyy, otherwise it is silently dropped. For example, a from value of
            ' "2026-11-01" with a to value of "05/11/2026" filters on the upper bound alone.
            If chkDate.Checked AndAlso Date.TryParseExact(hidFromDate.Value, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, day) Then
                sql.Append(" AND schedule_date >= @from")
                command.Parameters.AddWithValue("@from", day)
            End If
            If chkDate.Checked AndAlso Date.TryParseExact(hidToDate.Value, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, day) Then
                sql.Append(" AND schedule_date <= @to")
                command.Parameters.AddWithValue("@to", day)
            End If
            command.CommandText = sql.Append(" ORDER BY pt_no, ip_no").ToString()
            Dim results As New DataTable()
            Using adapter As New MySqlDataAdapter(command)
                ' Fill opens the closed connection and closes it again when it is done.
                adapter.Fill(results)
            End Using
            grdResults.DataSource = results
            grdResults.DataBind()
        End Using
    End Sub
End Class
