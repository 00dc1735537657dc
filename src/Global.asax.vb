Imports System.Web
Imports System.Web.SessionState

''' <summary>
''' Every handler here is empty, so no application-wide or session setup happens in this class.
''' </summary>
Public Class [Global]
    Inherits System.Web.HttpApplication

#Region " Vom Komponenten-Designer generierter Code "

    ''' <summary>
    ''' ASP.NET can create several instances of this class, so instance fields are not shared
    ''' between requests.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Diese Anweisung ist für den Komponenten-Designer erforderlich.
        InitializeComponent()

        'Innerhalb von InitializeComponent() Initialisierungen hinzufügen.

    End Sub

    'Hinweis: Die folgende Prozedur ist für den Komponenten-Designer erforderlich.
    'Sie kann mit dem Komponenten-Designer geändert werden.
    'Eine Änderung mit dem Code-Editor ist NICHT möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#End Region

    'Hinweis: Die folgende Prozedur ist für den Komponenten-Designer erforderlich.
    'Sie kann mit dem Komponenten-Designer geändert werden.
    'Eine Änderung mit dem Code-Editor ist NICHT möglich.
    Private components As System.ComponentModel.IContainer

    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' Wird aufgerufen, wenn die Anwendung durch einen Benutzer aufgerufen wird.
        ' Ihr Code wird üblicherweise hier zum Gültigkeitsbereich "Application" hinzugefügt.

    End Sub

    ''' <summary>
    ''' The session starts with no entries, so pages that read an entry before it is set get
    ''' Nothing.
    ''' </summary>
    Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' Wird ausgelöst, wenn die Sitzung gestartet wird.
        ' Ihr Code wird üblicherweise hier zum Gültigkeitsbereich "Session" hinzugefügt.

    End Sub

    Sub Application_BeginRequest(ByVal sender As Object, ByVal e As EventArgs)
        ' Wird ausgelöst, wenn eine Anwendungsanforderung bearbeitet wird.
        ' Ihr Code wird üblicherweise zuerst hier hinzugefügt.

    End Sub

    Sub Application_AuthenticateRequest(ByVal sender As Object, ByVal e As EventArgs)
        ' Ihr Code wird üblicherweise hier hinzugefügt.
    End Sub

    Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
        ' Wird ausgelöst, wenn ein Fehler auftritt.
        ' Ihr Code wird üblicherweise hier hinzugefügt.

    End Sub

    ''' <summary>
    ''' This event fires only with in-process session state.
    ''' </summary>
    Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
        ' Wird ausgelöst, wenn die Sitzung beendet wird.
        ' Ihr Code wird üblicherweise hier hinzugefügt.

    End Sub

    Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
        ' Wird ausgelöst, wenn die Anwendung beendet wird.
        ' Ihr Code wird üblicherweise hier hinzugefügt.
    End Sub

End Class
