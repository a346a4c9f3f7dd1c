' Declares the request form's controls and its private state fields, and disposes its component
' container when the form is disposed. Every control is a Friend WithEvents field, so methods of
' this class can bind to its events with Handles clauses. The form holds two background workers
' and two Windows Forms timers, which let work run off the UI thread or on a schedule. Three
' private fields keep the form's state between events.
Imports ClientDomain

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRequest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form still releases its window and child controls, even
        ' if disposing the component container throws.
        Try
            ' When disposing is False, the call comes from the finalizer, so managed objects such
            ' as the container are not touched. The container is also skipped when the designer
            ' never created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call runs last, after the form's own components have been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents butClose As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' A BackgroundWorker runs its DoWork handler on a thread-pool thread. Its progress and
    ''' completion events come back on the thread that started it, if that thread has a
    ''' synchronization context. Controls should therefore be updated only from those two events,
    ''' never from DoWork.
    ''' </summary>
    Friend WithEvents bwUpload As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblPlan As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents chkAgree As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lnkSkype As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWelcomeCountdown As System.Windows.Forms.Label
    Friend WithEvents tabStore As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage3 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl9 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl10 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboTea As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents chkTea4 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkTea2 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents lblTea As System.Windows.Forms.Label
    Friend WithEvents chkTea1 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkTea3 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents tabCompany As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage4 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl11 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTabPageControl12 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents cboBudget As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboPageview As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox5 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox6 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblRemaining As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can update labels such as
    ''' lblRemaining directly. Ticks do not overlap while a handler is still running.
    ''' </summary>
    Friend WithEvents tmrRemaining As System.Windows.Forms.Timer
    ''' <summary>
    ''' Like bwUpload, this worker must not touch controls from its DoWork handler.
    ''' </summary>
    Friend WithEvents bwCheckQueue As System.ComponentModel.BackgroundWorker
    Friend WithEvents UltraTabPageControl13 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraGroupBox7 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblPassword As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblUsername As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel19 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tmrWelcome As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox8 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel20 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel21 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTabPageControl14 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraGroupBox9 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents butRecoverNo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butRecoverYes As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel23 As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' This reference starts as Nothing and stays Nothing until the class assigns it, so code that
    ''' uses it must run after that assignment.
    ''' </summary>
    Private _parent As frmLogin

    ''' <summary>
    ''' Declared without New, so the list is Nothing until it is created or assigned.
    ''' </summary>
    Private selectedPackage As List(Of String)

    ''' <summary>
    ''' As a TimeSpan value type, this starts at TimeSpan.Zero rather than Nothing. A countdown that
    ''' reads it before it is set therefore sees no time left.
    ''' </summary>
    Private remainingTime As TimeSpan

End Class
