' Declares a child form derived from FRM__CHIL. Its fields hold the form's controls: buttons, a
' three-page tab control, panels, group boxes, labels, text boxes and radio buttons. It also holds
' public state that callers set and read: a CLEEFSPES object, call parameters, loading and
' natural-person flags, and an output string. Dispose releases the designer component container
' before handing off to the base form.
Partial Public Class FRMEFDATI
    Inherits SytaVan.FRM__CHIL

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are declared WithEvents so that Handles clauses in the class's other partial parts
    ''' can attach event handlers to them.
    ''' </summary>
    Public WithEvents cmdOk As SytaVan.NTSButton
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents tsDati As SytaVan.NTSTabControl
    Public WithEvents NtsTabPage1 As SytaVan.NTSTabPage
    Public WithEvents NtsTabPage2 As SytaVan.NTSTabPage
    Public WithEvents NtsTabPage3 As SytaVan.NTSTabPage
    Public WithEvents LabelB27 As SytaVan.NTSLabel
    Public WithEvents pn1Tab1 As SytaVan.NTSPanel
    Public WithEvents LabelB31 As SytaVan.NTSLabel
    Public WithEvents fmFrame2 As SytaVan.NTSGroupBox
    Public WithEvents opA4_1 As SytaVan.NTSRadioButton
    Public WithEvents opA4_0 As SytaVan.NTSRadioButton
    Public WithEvents edB31 As SytaVan.NTSTextBoxStr
    Public WithEvents edB27 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB29 As SytaVan.NTSLabel
    Public WithEvents edB30 As SytaVan.NTSTextBoxStr
    Public WithEvents edB29 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB30 As SytaVan.NTSLabel
    Public WithEvents pn2Tab1 As SytaVan.NTSPanel
    Public WithEvents LabelB37 As SytaVan.NTSLabel
    Public WithEvents edB37 As SytaVan.NTSTextBoxStr
    Public WithEvents edB36 As SytaVan.NTSTextBoxStr
    Public WithEvents edB32 As SytaVan.NTSTextBoxStr
    Public WithEvents fmFrame3 As SytaVan.NTSGroupBox
    Public WithEvents opB34_1 As SytaVan.NTSRadioButton
    Public WithEvents opB34_0 As SytaVan.NTSRadioButton
    Public WithEvents LabelB37bis As SytaVan.NTSLabel
    Public WithEvents LabelB36 As SytaVan.NTSLabel
    Public WithEvents LabelB35 As SytaVan.NTSLabel
    Public WithEvents LabelB32 As SytaVan.NTSLabel
    Public WithEvents LabelPersonaFisica As SytaVan.NTSLabel
    Public WithEvents LabelB33 As SytaVan.NTSLabel
    Public WithEvents edB33 As SytaVan.NTSTextBoxStr
    Public WithEvents pn1Tab3 As SytaVan.NTSPanel
    Public WithEvents edB52 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB52 As SytaVan.NTSLabel
    Public WithEvents edB53 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB53 As SytaVan.NTSLabel
    Public WithEvents LabelB56 As SytaVan.NTSLabel
    Public WithEvents fmFrame6 As SytaVan.NTSGroupBox

    ''' <summary>
    ''' Public and left Nothing here, so it must be assigned from outside before any code
    ''' dereferences it.
    ''' </summary>
    Public oCleSpes As CLEEFSPES
    Public oCallParams As CLE__CLDP
    'True se il form viene aperto a seguito di un' "inserimento"
    Public bOnLoading As Boolean = False
    'Booleana che determina se considerare o nol figlio come persona fisica o giuridica
    Public bPersonaFisica As Boolean = False
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so reading it before any assignment yields an
    ''' empty string.
    ''' </summary>
    Public strOut As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no container was created. AndAlso then skips the call, and
        ' it is also skipped on calls where disposing is False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path, whether or not components existed.
        MyBase.Dispose(disposing)
    End Sub

End Class
