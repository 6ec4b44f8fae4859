''' <summary>
''' Pressure functions in dimensionless form: a coefficient K(P), a density linear in P and a
''' constant viscosity, with their derivatives combined in Fct_dAdP. PDOS and Fluid must be set
''' before any call.
''' </summary>
Module PDOS_Fonctions

    '**********************************************************************

    Function Fct_dAdP(ByRef P As Double, ByRef b As Double, ByRef c As Double, ByRef K As Double) As Double

        ' Quotient rule for d(K·Rho/Mu)/dP. P must be nonzero.
        Return (Fct_Mu(P) * (Fct_dKdP(P, b, c, K) * Fct_Rho(P) + Fct_K(P, b, c, K) * Fct_dRhodP(P)) - Fct_K(P, b, c, K) * Fct_Rho(P) * Fct_dMudP(P)) / Fct_Mu(P) ^ 2

    End Function
    '**********************************************************************

    Function Fct_dKdP(ByRef P As Double, ByRef CsteB As Double, ByRef CsteC As Double, ByRef Kabs As Double) As Double

        ' Derivative of Fct_K. For example, P=2, CsteB=1, CsteC=2 and Kabs=1 give -0.25-0.5 =
        ' -0.75.
        Return Kabs * (-CsteB / P ^ 2 - 2 * CsteC / P ^ 3)

    End Function
    '**********************************************************************

    Function Fct_dMudP(ByRef Press As Double) As Double

        ' Zero because Fct_Mu does not depend on pressure.
        Return 0

    End Function
    '**********************************************************************

    Function Fct_dRhodP(ByRef Press As Double) As Double

        ' Holds because Fct_Rho is proportional to Press.
        Return Fct_Rho(Press) / Press

    End Function

    '**********************************************************************
    Function Fct_K(ByRef P As Double, ByRef CsteB As Double, ByRef CsteC As Double, ByRef Kabs As Double) As Double

        ' With P=2, CsteB=1, CsteC=2 and Kabs=1, this gives 1·(1+0.5+0.5) = 2.
        Return Kabs * (1 + CsteB / P + CsteC / P ^ 2)

    End Function

    Function Fct_Mu(ByRef Press As Double) As Double

        With PDOS
            ' Viscosity made dimensionless with the reference pressure and time scales.
            Return Fluid.Viscosity_SI / .P_ref / .Tps_Ref
        End With

    End Function

    '**********************************************************************
    Function Fct_Rho(ByRef Press As Double) As Double
        Dim PsatAdim As Double
        Dim DensAdim As Double

        With PDOS
            DensAdim = Fluid.Density_SI / .Density_Ref
            PsatAdim = .Pressure_Sat_SI / .P_ref
            ' Scaled so that Rho equals DensAdim when Press equals PsatAdim.
            Return DensAdim / PsatAdim * Press
        End With

    End Function

End Module
