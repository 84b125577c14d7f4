Imports System.Data.SqlClient

''' <summary>
''' Runs a stored procedure of the customers' relation types: the entry "nameProcedure" names it and
''' every other entry is one of its parameters, by name.
''' </summary>
Public Class consultasgenericasTipoClientes

    ''' <summary>The first result set of the procedure.</summary>
    Public Function GetConsultaSP(ByVal parametros As Dictionary(Of String, Object)) As DataTable
        Dim Cm As New SqlCommand(parametros("nameProcedure").ToString, Glb_cnnServer()) With {.CommandType = CommandType.StoredProcedure}
        For Each parametro In parametros.Where(Function(p) p.Key <> "nameProcedure")
            Cm.Parameters.AddWithValue(parametro.Key, parametro.Value)
        Next
        Return ConsultaProcedimiento(Cm).Tables(0)
    End Function

End Class
