Imports System.IO
Imports System.Threading

<Assembly: Apartment(ApartmentState.STA)>

''' <summary>Starts the host stand-in on a new database and opens the module as the menu does.</summary>
Public Class Ambiente
    Implements IDisposable
    Public ReadOnly Cartella As String = Path.Combine(Path.GetTempPath(), "spes_" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Menu As CLE__MENU
    Public Form As FRMEFSPES
    ''' <summary>The modal windows shown, in order, and what the test does with each.</summary>
    Public ReadOnly Finestre As New List(Of String)
    Public ReadOnly Azioni As New Dictionary(Of String, Action(Of Form))

    Public Sub New()
        Directory.CreateDirectory(Cartella)
        CLE__APP.InTest = True
        CLE__APP.RisposteTest.Clear()
        CLE__APP.MessaggiTest.Clear()
        FRM__CHIL.OnModaleTest = Sub(f)
                                     Finestre.Add(f.GetType.Name)
                                     If Azioni.ContainsKey(f.GetType.Name) Then Azioni(f.GetType.Name)(f)
                                 End Sub
        Menu = CLE__MENU.Avvia({"--db", Path.Combine(Cartella, "test.db"), "--log", Path.Combine(Cartella, "errori.log"), "--ditta", "DEMO", "--print", Path.Combine(Cartella, "print")})
    End Sub

    ReadOnly Property Db As CLDB__APP.CLA__DBAS
        Get
            Return CType(Menu.App.Db, CLDB__APP.CLA__DBAS)
        End Get
    End Property

    ''' <summary>Opens FRMEFSPES as the host menu does and waits for its first activation.</summary>
    Public Function Apri() As FRMEFSPES
        Form = CType(Menu.ApriProgramma("BNEFSPES", "FRMEFSPES"), FRMEFSPES)
        Form.Show()
        Attendi()
        Return Form
    End Function

    ''' <summary>Opens the module and presses Nuovo; the dialog gets description and year 2012, then imposta, then Conferma (or Annulla). risposte answer the message boxes that follow, in order.</summary>
    Public Function Nuovo(ByVal imposta As Action(Of FRMEFNUSP), ByVal bConferma As Boolean, ByVal ParamArray risposte As DialogResult()) As FRMEFSPES
        Menu.ModuliExt = Menu.ModuliExt Or EnumModuliExt.SP Or EnumModuliExt.BL
        Azioni("FRMEFMSG1") = Sub(f) CType(f, FRMEFMSG1).cmdOk.PerformClick()
        Azioni("FRMEFNUSP") = Sub(f)
                                      Dim n As FRMEFNUSP = CType(f, FRMEFNUSP)
                                      n.edDescriz.Text = "Prova"
                                      n.edAnno.Text = "2012"
                                      imposta(n)
                                      For Each r As DialogResult In risposte
                                          CLE__APP.RisposteTest.Enqueue(r)
                                      Next
                                      If bConferma Then n.cmdOk.PerformClick() Else n.cmdAnnulla.PerformClick()
                                  End Sub
        Dim frm As FRMEFSPES = Apri()
        frm.tlbNuovo.PerformClick()
        Return frm
    End Function

    Public Shared Sub Attendi(Optional ByVal nMs As Integer = 300)
        Dim fine As Date = Now.AddMilliseconds(nMs)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Now < fine
    End Sub

    ''' <summary>Closes the form without the checks of FormClosing.</summary>
    Public Sub Chiudi()
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then
            Form.pnSpes.Visible = False
            Form.Close()
            Form.Dispose()
        End If
        Form = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Chiudi()
        FRM__CHIL.OnModaleTest = Nothing
        Db.Close()
        Try
            Directory.Delete(Cartella, True)
        Catch
        End Try
    End Sub
End Class
