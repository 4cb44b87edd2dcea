' Declares the controls of a child form derived from FRM__CHIL: toolbar buttons and menu items,
' DevExpress dock controls, three panels, a status label, and a run of group boxes, most paired
' with a label and a radio button. Every field is Public WithEvents, so any procedure in the
' partial class that declares Handles on one of them is wired to that control's events, and other
' code can reach the controls directly. None of the fields is assigned here.
Partial Public Class FRMEFSPES
  Inherits FRM__CHIL

#Region " Codice generato da Progettazione Windows Form "


  ''' <summary>
  ''' Because these fields are WithEvents, assigning a new button instance moves any Handles-based
  ''' handlers from the old instance to the new one.
  ''' </summary>
  Public WithEvents tlbNuovo As SytaVan.NTSBarButtonItem
  Public WithEvents tlbApri As SytaVan.NTSBarButtonItem
  Public WithEvents tlbRestoreMsg As SytaVan.NTSBarMenuItem
  Public WithEvents tlbGuida As SytaVan.NTSBarButtonItem
  Public WithEvents tlbEsci As SytaVan.NTSBarButtonItem

  ''' <summary>
  ''' The four dock controls hold the bars along the form's edges; BarDockControl1 does not follow
  ''' the naming of the other three.
  ''' </summary>
  Public WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
  Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
  Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
  Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
  ''' <summary>
  ''' These eleven menu items are told apart only by number, so any code using one must name it
  ''' exactly.
  ''' </summary>
  Public WithEvents NtsBarMenuItem1 As SytaVan.NTSBarMenuItem
  Public WithEvents NtsBarMenuItem2 As SytaVan.NTSBarMenuItem
  Public WithEvents NtsBarMenuItem3 As SytaVan.NTSBarMenuItem
  Public WithEvents NtsBarMenuItem4 As SytaVan.NTSBarMenuItem
  Public WithEvents NtsBarMenuItem5 As SytaVan.NTSBarMenuItem
  Public WithEvents NtsBarMenuItem6 As SytaVan.NTSBarMenuItem
  Public WithEvents NtsBarMenuItem7 As SytaVan.NTSBarMenuItem
  Public WithEvents NtsBarMenuItem8 As SytaVan.NTSBarMenuItem
  Public WithEvents NtsBarMenuItem9 As SytaVan.NTSBarMenuItem
  Public WithEvents NtsBarMenuItem10 As SytaVan.NTSBarMenuItem
  Public WithEvents NtsBarMenuItem11 As SytaVan.NTSBarMenuItem
  ''' <summary>
  ''' pnSpes, pnGriglia and pnQuadri are containers; the controls placed inside them are not set
  ''' here.
  ''' </summary>
  Public WithEvents pnSpes As SytaVan.NTSPanel
  Public WithEvents tlbSalva As SytaVan.NTSBarButtonItem
  Public WithEvents tlbCancella As SytaVan.NTSBarButtonItem
  Public WithEvents tlbAggAnagra As SytaVan.NTSBarButtonItem
  Public WithEvents tlbApriPrinot As SytaVan.NTSBarButtonItem
  Public WithEvents lbStatus As SytaVan.NTSLabel
  Public WithEvents tlbGeneraFile As SytaVan.NTSBarButtonItem
  Public WithEvents tlbRipristina As SytaVan.NTSBarButtonItem
  Public WithEvents tlbRecordNuovo As SytaVan.NTSBarButtonItem
  Public WithEvents tlbRecordSalva As SytaVan.NTSBarButtonItem
  Public WithEvents tlbRecordRipristina As SytaVan.NTSBarButtonItem
  Public WithEvents tlbRecordCancella As SytaVan.NTSBarButtonItem
  Public WithEvents pnGriglia As SytaVan.NTSPanel
  Public WithEvents pnQuadri As SytaVan.NTSPanel
#End Region

  ''' <summary>
  ''' Each group below shares a two-letter suffix across fm (group box), lb (label) and op (radio
  ''' button); a new group should keep the same three-field pattern.
  ''' </summary>
  Public WithEvents fmFA As SytaVan.NTSGroupBox
  Public WithEvents opFA As SytaVan.NTSRadioButton
  Public WithEvents lbFa As SytaVan.NTSLabel
  Public WithEvents fmSA As SytaVan.NTSGroupBox
  Public WithEvents lbSA As SytaVan.NTSLabel
  Public WithEvents opSA As SytaVan.NTSRadioButton
  Public WithEvents fmBL As SytaVan.NTSGroupBox
  Public WithEvents lbBl As SytaVan.NTSLabel
  Public WithEvents opBL As SytaVan.NTSRadioButton
  Public WithEvents fmFE As SytaVan.NTSGroupBox
  Public WithEvents lbFE As SytaVan.NTSLabel
  Public WithEvents opFE As SytaVan.NTSRadioButton
  Public WithEvents fmFR As SytaVan.NTSGroupBox
  Public WithEvents lbFR As SytaVan.NTSLabel
  Public WithEvents opFR As SytaVan.NTSRadioButton
  Public WithEvents fmNE As SytaVan.NTSGroupBox
  Public WithEvents lbNE As SytaVan.NTSLabel
  Public WithEvents opNE As SytaVan.NTSRadioButton
  Public WithEvents fmNR As SytaVan.NTSGroupBox
  Public WithEvents lbNR As SytaVan.NTSLabel
  Public WithEvents opNR As SytaVan.NTSRadioButton
  Public WithEvents fmDF As SytaVan.NTSGroupBox
  Public WithEvents lbDF As SytaVan.NTSLabel
  Public WithEvents opDF As SytaVan.NTSRadioButton
  Public WithEvents fmFN As SytaVan.NTSGroupBox
End Class
