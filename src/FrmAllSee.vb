Public Class FrmAllSee

    Private CM As New CM

    ''' <summary>
    ''' Lists every common diagnosis of the setting chosen in Selfrom: c = 1 reads the outpatient
    ''' table ICD10_CM_desc_2, c = 2 the inpatient table ICD10_CM_desc.
    ''' </summary>
    Private Sub FrmAllSee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case c
            Case 1
                DataGridView1.DataSource = CM.GetData("select code,eng from ICD10_CM_desc_2 order by code")
            Case 2
                DataGridView1.DataSource = CM.GetData("select code,eng_des from ICD10_CM_desc order by code")
        End Select
        ' Mono 6.8 does not apply AllCells sizing when DataSource is set, so the columns are sized here.
        DataGridView1.AutoResizeColumns()
    End Sub
End Class
