' Bundles sixteen public fields, each typed by a member of ConfigStrctr, into one class nested in
' a module, so a single instance carries the whole parameter set and callers reach each block by
' its field name.
Namespace D9001D
Module MainConfiguration
    Public Class ConfigParameters
        Private Const CnfgStrctrSts As Boolean = False
        ''' <summary>
        ''' The fields are public, with no property wrappers, so callers read and write them
        ''' directly without any checks.
        ''' </summary>
        Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr
        Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
        Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
        Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr
        Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
        Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
        Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
        Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr
        Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
        Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr
        Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr
        Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr
        Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr
        Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
        Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr
        Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr
    End Class

End Module
End Namespace
