Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DIVERGENCIASRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Aliq_PIS_Escr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.Aliq_PIS_EscrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Aliq_PIS_Escr' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.Aliq_PIS_EscrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Aliq_COFINS_Escr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.Aliq_COFINS_EscrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Aliq_COFINS_Escr' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.Aliq_COFINS_EscrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_PARTNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.COD_PARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_PARTNull()
            Me(Me.tableDIVERGENCIAS.COD_PARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSERNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.SERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSERNull()
            Me(Me.tableDIVERGENCIAS.SERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUM_DOCNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.NUM_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUM_DOCNull()
            Me(Me.tableDIVERGENCIAS.NUM_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDT_E_SNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.DT_E_SColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDT_E_SNull()
            Me(Me.tableDIVERGENCIAS.DT_E_SColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.COD_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ITEMNull()
            Me(Me.tableDIVERGENCIAS.COD_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_CSTPisNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.XML_CSTPisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_CSTPisNull()
            Me(Me.tableDIVERGENCIAS.XML_CSTPisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCSTPisSaidaNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.CSTPisSaidaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCSTPisSaidaNull()
            Me(Me.tableDIVERGENCIAS.CSTPisSaidaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_CSTCofinsNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.XML_CSTCofinsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_CSTCofinsNull()
            Me(Me.tableDIVERGENCIAS.XML_CSTCofinsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCSTCofinsSaidaNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.CSTCofinsSaidaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCSTCofinsSaidaNull()
            Me(Me.tableDIVERGENCIAS.CSTCofinsSaidaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCAIXAENTRADANull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.CAIXAENTRADAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCAIXAENTRADANull()
            Me(Me.tableDIVERGENCIAS.CAIXAENTRADAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMPETENCIANull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.COMPETENCIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMPETENCIANull()
            Me(Me.tableDIVERGENCIAS.COMPETENCIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_BC_PISNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_VL_BC_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_BC_PISNull()
            Me(Me.tableDIVERGENCIAS.C170_VL_BC_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_ALIQ_PISNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_ALIQ_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_ALIQ_PISNull()
            Me(Me.tableDIVERGENCIAS.C170_ALIQ_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_PISNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_VL_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_PISNull()
            Me(Me.tableDIVERGENCIAS.C170_VL_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLRealPISAliqNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.LRealPISAliqColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLRealPISAliqNull()
            Me(Me.tableDIVERGENCIAS.LRealPISAliqColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCALC_PISNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.CALC_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCALC_PISNull()
            Me(Me.tableDIVERGENCIAS.CALC_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDIF_PISNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.DIF_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDIF_PISNull()
            Me(Me.tableDIVERGENCIAS.DIF_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_ALIQ_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_ALIQ_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_ALIQ_COFINSNull()
            Me(Me.tableDIVERGENCIAS.C170_ALIQ_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_VL_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_COFINSNull()
            Me(Me.tableDIVERGENCIAS.C170_VL_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLRealCOFINSAliqNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.LRealCOFINSAliqColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLRealCOFINSAliqNull()
            Me(Me.tableDIVERGENCIAS.LRealCOFINSAliqColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCALC_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.CALC_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCALC_COFINSNull()
            Me(Me.tableDIVERGENCIAS.CALC_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDIF_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.DIF_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDIF_COFINSNull()
            Me(Me.tableDIVERGENCIAS.DIF_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_DESCR_COMPLNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_DESCR_COMPLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_DESCR_COMPLNull()
            Me(Me.tableDIVERGENCIAS.C170_DESCR_COMPLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_MODNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.COD_MODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_MODNull()
            Me(Me.tableDIVERGENCIAS.COD_MODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR150_PART_NOMENull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.R150_PART_NOMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR150_PART_NOMENull()
            Me(Me.tableDIVERGENCIAS.R150_PART_NOMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDT_DOCNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.DT_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDT_DOCNull()
            Me(Me.tableDIVERGENCIAS.DT_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_BC_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_VL_BC_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_BC_ICMSNull()
            Me(Me.tableDIVERGENCIAS.C170_VL_BC_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXMLCST_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.XMLCST_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXMLCST_ICMSNull()
            Me(Me.tableDIVERGENCIAS.XMLCST_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_ALIQ_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_ALIQ_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_ALIQ_ICMSNull()
            Me(Me.tableDIVERGENCIAS.C170_ALIQ_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_VL_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_ICMSNull()
            Me(Me.tableDIVERGENCIAS.C170_VL_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_CST_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_CST_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_CST_ICMSNull()
            Me(Me.tableDIVERGENCIAS.C170_CST_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_ALIQ_ICMS_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_ALIQ_ICMS_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_ALIQ_ICMS_CADPRODNull()
            Me(Me.tableDIVERGENCIAS.C170_ALIQ_ICMS_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ICMS_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.VL_ICMS_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ICMS_CADPRODNull()
            Me(Me.tableDIVERGENCIAS.VL_ICMS_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ESTORNONull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.VL_ESTORNOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ESTORNONull()
            Me(Me.tableDIVERGENCIAS.VL_ESTORNOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOBRAR_NF_COMPLNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.COBRAR_NF_COMPLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOBRAR_NF_COMPLNull()
            Me(Me.tableDIVERGENCIAS.COBRAR_NF_COMPLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTIPO_E_SNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.TIPO_E_SColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTIPO_E_SNull()
            Me(Me.tableDIVERGENCIAS.TIPO_E_SColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_REDUCAOBASEICMSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.XML_REDUCAOBASEICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_REDUCAOBASEICMSNull()
            Me(Me.tableDIVERGENCIAS.XML_REDUCAOBASEICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_BC_ICMS_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.VL_BC_ICMS_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_BC_ICMS_CADPRODNull()
            Me(Me.tableDIVERGENCIAS.VL_BC_ICMS_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_ICMSREDUCOPEINTNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.CADPROD_ICMSREDUCOPEINTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_ICMSREDUCOPEINTNull()
            Me(Me.tableDIVERGENCIAS.CADPROD_ICMSREDUCOPEINTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_CFOPNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_CFOPNull()
            Me(Me.tableDIVERGENCIAS.C170_CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHEADERNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.HEADERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHEADERNull()
            Me(Me.tableDIVERGENCIAS.HEADERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTITLE_REPORTNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.TITLE_REPORTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTITLE_REPORTNull()
            Me(Me.tableDIVERGENCIAS.TITLE_REPORTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC470_COD_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C470_COD_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC470_COD_ITEMNull()
            Me(Me.tableDIVERGENCIAS.C470_COD_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC481_CST_PISNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C481_CST_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC481_CST_PISNull()
            Me(Me.tableDIVERGENCIAS.C481_CST_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC481_ALIQ_PISNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C481_ALIQ_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC481_ALIQ_PISNull()
            Me(Me.tableDIVERGENCIAS.C481_ALIQ_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC481_CST_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C481_CST_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC481_CST_COFINSNull()
            Me(Me.tableDIVERGENCIAS.C481_CST_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC481_ALIQ_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C481_ALIQ_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC481_ALIQ_COFINSNull()
            Me(Me.tableDIVERGENCIAS.C481_ALIQ_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC405_DT_DOCNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C405_DT_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC405_DT_DOCNull()
            Me(Me.tableDIVERGENCIAS.C405_DT_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLRealPISAliqSaidaNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.LRealPISAliqSaidaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLRealPISAliqSaidaNull()
            Me(Me.tableDIVERGENCIAS.LRealPISAliqSaidaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLRealCOFINSAliqSaidaNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.LRealCOFINSAliqSaidaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLRealCOFINSAliqSaidaNull()
            Me(Me.tableDIVERGENCIAS.LRealCOFINSAliqSaidaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDIF_VL_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.DIF_VL_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDIF_VL_ICMSNull()
            Me(Me.tableDIVERGENCIAS.DIF_VL_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsECF_FABNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.ECF_FABColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetECF_FABNull()
            Me(Me.tableDIVERGENCIAS.ECF_FABColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAtiv39ICMSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.Ativ39ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAtiv39ICMSNull()
            Me(Me.tableDIVERGENCIAS.Ativ39ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOrigemMercadoriaNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.OrigemMercadoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOrigemMercadoriaNull()
            Me(Me.tableDIVERGENCIAS.OrigemMercadoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIVA_XMLNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.IVA_XMLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIVA_XMLNull()
            Me(Me.tableDIVERGENCIAS.IVA_XMLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIVAAjustado_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.IVAAjustado_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIVAAjustado_CADPRODNull()
            Me(Me.tableDIVERGENCIAS.IVAAjustado_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIVAOpeInt_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.IVAOpeInt_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIVAOpeInt_CADPRODNull()
            Me(Me.tableDIVERGENCIAS.IVAOpeInt_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_BC_ICMS_STNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_VL_BC_ICMS_STColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_BC_ICMS_STNull()
            Me(Me.tableDIVERGENCIAS.C170_VL_BC_ICMS_STColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_ICMS_STNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_VL_ICMS_STColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_ICMS_STNull()
            Me(Me.tableDIVERGENCIAS.C170_VL_ICMS_STColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_BC_ICMS_ST_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.VL_BC_ICMS_ST_CADPRODColumn)
        End Function
        
    End Class
    
End Class
