Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports RefSchedSubs

Partial Public Class formMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' This item is Public while the others are Friend, so code outside this assembly can reach it.
    ''' Narrowing it can break such callers.
    ''' </summary>
    Public WithEvents tsmiViewPlayers As System.Windows.Forms.ToolStripMenuItem

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        ' Cleared before InitializeComponent, so the flag already holds False while the controls
        ' are created and wired up.
        bSendReminderEmailForce = False

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed members are released only on an explicit Dispose call. On the finalizer path
        ' they may already be collected.
        If disposing Then
            ' components stays Nothing if InitializeComponent never created the container. Calling
            ' Dispose on it then would throw.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region
End Class
