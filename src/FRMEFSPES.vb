' Holds the shared state of a child form that inherits FRM__CHIL: two DataSet and BindingSource
' pairs, loading and mode flags, string buffers, per-quadro counters, a file table, a stream
' writer and reader, and six read-only module counts. Apart from the module backing fields, every
' field is public, so any code holding the form instance can read or change them. Nothing in this
' file assigns them after initialization. Dispose releases the designer component container before
' handing off to the base form.
Imports System.ComponentModel
Imports DevExpress.XtraTab
Imports NS_CZOO

Partial Public Class FRMEFSPES
    Inherits FRM__CHIL
    '------------------------------------------------------------------------------
    Public oCleSpes As CLEEFSPES
    Public oCallParams As CLE__CLDP
    '
    '
    Public dsTestate As New DataSet
    ''' <summary>
    ''' Each DataSet is paired with the BindingSource declared just after it, and both are created
    ''' as field initializers, so neither is Nothing once the form is constructed.
    ''' </summary>
    Public dcTestate As New BindingSource
    '
    Public dsRighe As New DataSet
    Public dcRighe As New BindingSource
    '
    Public bOnLoading As Boolean = False
    Public bInRipristino As Boolean = False
    Public bAperturaTestata As Boolean = False
    '
    Public bRivenditore As Boolean = False
    Public bRelInf2015 As Boolean = False
    '
    Public strProtcom As String = ""
    Public lProtdoc As Integer = 0
    '
    Public nAnno As Integer = 0
    Public nMese As Integer = 0
    Public strAzPiva As String = ""
    '
    Public strNomFile As String = ""
    Public strNomFileZip As String = ""
    '
    Public strRiga As String = ""
    '
    Public strTipocom As String = ""
    Public strFormato As String = ""
    '
    Public strQuadroFA As String = ""
    Public strQuadroSA As String = ""
    Public strQuadroBL As String = ""
    Public strQuadroFE As String = ""
    Public strQuadroFR As String = ""
    Public strQuadroNE As String = ""
    Public strQuadroNR As String = ""
    Public strQuadroDF As String = ""
    Public strQuadroFN As String = ""
    Public strQuadroSE As String = ""
    Public strQuadroTU As String = ""
    '
    Public strOut As String = ""
    '
    Public bRecordA As Boolean = False
    Public bRecordB As Boolean = False
    Public nNumeroRighePerFile As Integer = 0
    Public nQuadro As Integer = 0
    '
    'FA
    Public nCountFA As Integer = 0
    'SA
    Public nCountSA As Integer = 0
    'BL reverse charge
    Public nCountBL_A As Integer = 0
    'BL passiva
    Public nCountBL_B As Integer = 0
    'BL differita
    Public nCountBL_C As Integer = 0
    'FE 
    Public nCountFE_NoRiepilogativi As Integer = 0
    ''' <summary>
    ''' FE and FR each keep two counters, split into NoRiepilogativi and SiRiepilogativi, while BL
    ''' keeps three (A, B, C) and every other quadro keeps one.
    ''' </summary>
    Public nCountFE_SiRiepilogativi As Integer = 0
    'FR
    Public nCountFR_NoRiepilogativi As Integer = 0
    Public nCountFR_SiRiepilogativi As Integer = 0
    'NE
    Public nCountNE As Integer = 0
    'NR
    Public nCountNR As Integer = 0
    'DF
    Public nCountDF As Integer = 0
    'FN
    Public nCountFN As Integer = 0
    'SE
    Public nCountSE As Integer = 0
    'TU
    Public nCountTU As Integer = 0
    'Record C
    Public nCountRecordC As Integer = 0
    'Record D
    Public nCountRecordD As Integer = 0
    '
    Public dttFiles As New DataTable
    '
    Public lw1 As System.IO.StreamWriter = Nothing
    ''' <summary>
    ''' The writer and reader start as Nothing, so they must be opened before use and closed by
    ''' their users, because Dispose here releases only components.
    ''' </summary>
    Public lr1 As System.IO.StreamReader = Nothing
    '
    Private Moduli_P As Integer = 0
    ''' <summary>
    ''' Only ModuliExt_P starts non-zero, at 272. All six are private and reachable only through the
    ''' read-only properties below, so code outside the class cannot change them.
    ''' </summary>
    Private ModuliExt_P As Integer = 272
    Private ModuliSup_P As Integer = 0
    Private ModuliSupExt_P As Integer = 0
    Private ModuliPtn_P As Integer = 0
    Private ModuliPtnExt_P As Integer = 0
    '
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
    End Sub
    '
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose (disposing True), and it stays
        ' Nothing when the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so the base form's disposal always follows the
        ' components cleanup.
        MyBase.Dispose(disposing)
    End Sub
    '
    Public ReadOnly Property Moduli() As Integer
        Get
            ' With no setter, this stays 0 unless code inside the class assigns Moduli_P.
            Return Moduli_P
        End Get
    End Property
    '
    Public ReadOnly Property ModuliExt() As Integer
        Get
            Return ModuliExt_P
        End Get
    End Property
    '
    Public ReadOnly Property ModuliSup() As Integer
        Get
            Return ModuliSup_P
        End Get
    End Property
    '
    Public ReadOnly Property ModuliSupExt() As Integer
        Get
            Return ModuliSupExt_P
        End Get
    End Property
    '
    Public ReadOnly Property ModuliPtn() As Integer
        Get
            Return ModuliPtn_P
        End Get
    End Property
    '
    Public ReadOnly Property ModuliPtnExt() As Integer
        Get
            Return ModuliPtnExt_P
        End Get
    End Property

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in the class can attach to the toolbar manager's
    ''' and the main bar's events.
    ''' </summary>
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents tlbMain As SytaVan.NTSBar
End Class
