Imports System.Data.OleDb
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIParent
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These flags and counters start as False and 0 when the form is created. They are private, so
    ''' only code inside this class can change them.
    ''' </summary>
    Private flag As Boolean, startsch As Boolean, stopsch As Boolean, startreply As Boolean, stopreply As Boolean, startin As Boolean
    Private stopin As Boolean, startrsnd As Boolean, stoprsnd As Boolean, startforward As Boolean, stopforward As Boolean
    Private counter As Integer, x As Integer, i As Integer, d As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because every control field above is Nothing until it
    ''' has run. Any setup that reads a control belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is Nothing when the designer added no component that needs
        ' disposing, so it is checked before use. It is disposed only on an explicit Dispose, not
        ' from the finalizer, because during finalization the components it holds may already have
        ' been collected.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is called on both paths, so the form still releases its window handle and
        ' child controls when disposing is False.
        MyBase.Dispose(disposing)
    End Sub
End Class
