' Adds a private delegate type to the main form's partial class, in a region of its own.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Web.Services.Protocols
Imports SKCLNET

Imports DRALAVIA.BestServer
Imports DRALAVIA.clsTEMSCommands

Namespace DRALAVIA
Partial Friend Class frmMain

    Inherits System.Windows.Forms.Form

#Region "Delegates"
    ''' <summary>
    ''' Only a Sub that takes no parameters can be wrapped by this delegate.
    ''' </summary>
    Private Delegate Sub CheckForUpdatesMethod()
#End Region

End Class
End Namespace
