Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrappers for the embedded layouts of the ECF calendar (frm04), ECF validation (frmValida), LMC
''' (frmRFDMonitorLMC_2) and NFC-e situation/sequence-break (frmMonitorCentralNFCVisaoSit) reports shown through rptViewer.
''' </summary>
Public Class rptCen04
    Inherits ReportClass

    ''' <summary>
    ''' Short file name of the layout. The getter returns a fixed literal and the setter drops any
    ''' assigned value, so the name cannot be changed at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptCen04.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always True, whatever is assigned. It is the same in all five wrappers in this file.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Manifest name of the embedded .rpt file: the RaldaTor prefix followed by the ResourceName.
    ''' Renaming the layout file or the root namespace means changing both literals together.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "RaldaTor.rptCen04.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Has the same three overrides as rptCen04. Only the file name rptECFVal.rpt differs, and
''' ResourceName and FullResourceName must keep naming the same file.
''' </summary>
Public Class rptECFVal
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptECFVal.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Must equal the RaldaTor prefix followed by the ResourceName of this class.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "RaldaTor.rptECFVal.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for rptLMC.rpt, built the same way as the ones above.
''' </summary>
Public Class rptLMC
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptLMC.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "RaldaTor.rptLMC.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for rptQuebraSeqNFC.rpt. As in the other wrappers, assignments to its properties are
''' ignored.
''' </summary>
Public Class rptQuebraSeqNFC
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptQuebraSeqNFC.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "RaldaTor.rptQuebraSeqNFC.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for rptVisaoSitNFC.rpt. Adding another layout means copying this class and changing both
''' name literals together.
''' </summary>
Public Class rptVisaoSitNFC
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptVisaoSitNFC.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' The RaldaTor prefix plus the file name, as in the other four classes.
            Return "RaldaTor.rptVisaoSitNFC.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class
