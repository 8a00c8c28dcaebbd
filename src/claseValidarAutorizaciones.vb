''' <summary>
''' Start check: BDAut must hold the licence of this licence key and PC (AutLicencias_Cve). mSta
''' becomes "0" when it does not; when BDAut cannot be reached mSta is left as it is.
''' </summary>
Public Class claseValidarAutorizaciones
    Public Sub Validar_Autorizaciones()
        Using cnnBDAut As New SqlClient.SqlConnection(mstrCnnBDAut)
            Try
                cnnBDAut.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Dim cmdLic As New SqlClient.SqlCommand("SELECT * FROM AutLicencias WHERE AutLicencias_Cve = @Cve", cnnBDAut)
            cmdLic.Parameters.AddWithValue("@Cve", modClaveLicencia & mLicAutPc)
            Using darLic As SqlClient.SqlDataReader = cmdLic.ExecuteReader
                If Not darLic.HasRows Then mSta = "0"
            End Using
        End Using
    End Sub
End Class
