''' <summary>The catalogs the combos bind to: berths (MUELLES) and shipping agencies (NAVIERAS).</summary>
Public Class DS_Auxiliar
    Inherits DataSet

    Public ReadOnly Property MUELLES As DataTable
    Public ReadOnly Property NAVIERAS As DataTable

    Public Sub New()
        MUELLES = Tables.Add("MUELLES")
        ' Each column is added by name only, so it is typed String; the combos reach these tables
        ' through DataMember by the names MUELLES and NAVIERAS.
        For Each columna As String In {"MUELLE", "NOMBRE", "LONGITUD", "PROFUNDIDAD", "AREA", "EXCENTOATRAQUE", "EXCENTOCABOTAJE", "EXCENTOPUERTO", "EXCENTODESC", "OBS", "MUELLEREF", "STATUS", "TIPOMUELLE", "COORD", "INDICEMUELLE", "CBAJA"}
            MUELLES.Columns.Add(columna)
        Next
        NAVIERAS = Tables.Add("NAVIERAS")
        For Each columna As String In {"NAVIERA", "NOM_NAVIERA", "SIP_NAVIERA"}
            NAVIERAS.Columns.Add(columna)
        Next
    End Sub
End Class
