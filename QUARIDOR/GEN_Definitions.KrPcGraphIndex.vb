Partial Module GEN_Definitions

    'Graph and property indices of the Kr/Pc graphs (TPF_Gestion_Graphs), LS = low salinity, HS = high salinity
    Enum TPF_KrPcGraphIndex
        Sl = 4                  'Kr vs Sl
        SlC = 54                'Kr vs 1 - Sl - Simm
        Pc_Sl_SI = 110          'Kr vs Sl + Simm
        CurveOnEdit_Ref = 75    'Kr ref LS
        CurveBackUp_Ref = 76    'Kr ref HS
        CurveOnEdit_NonRef = 77 'Kr non-ref LS
        CurveBackUp_NonRef = 78 'Kr non-ref HS
        Kr_sl_HS = 79           'Kr LS/HS graph
        Pc_sl_HS_Ref = 80       'Pc LS
        Pc_sl_HS_NonRef = 81    'Pc HS
        Pc_sl_HS = 82           'Pc LS/HS graph
    End Enum

End Module
