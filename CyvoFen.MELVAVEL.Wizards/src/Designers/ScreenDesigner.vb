' Declares the controls and per-instance state of a DevComponents Office 2007 ribbon form, and
' makes sure they are torn down correctly when the form is disposed. The WithEvents fields hold
' the ribbon tabs, panels, bars, start-menu entries, buttons, combo boxes and labels. The private
' fields below them hold a logger, data objects, a wizard reference and Boolean flags, all of
' which start as Nothing or False. The constructor runs the field initializers and then
' InitializeComponent, so every field is set before any control exists.
Imports DevComponents.DotNetBar

Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Data.Common
Imports System.EventArgs
Imports CyvoFen.MELVAVEL.Wizards.Deployment
Imports CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentWizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports Cyvofen.MELVAVEL
Imports log4net


Namespace Designers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ScreenDesigner
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base class is disposed even if disposing the contained
        ' components throws.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects must
            ' not be touched. The container can also be Nothing if no component was ever added to
            ' it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call runs last, after the contained components, and releases the form's
            ' window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses follow whatever object is assigned to the field. Assigning a
    ''' new instance moves the handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents screenLayout As POSiScreenDesigner
    ''' <summary>
    ''' The ribbon, its tab items and their panels are separate objects, and each tab item shows one
    ''' panel.
    ''' </summary>
    Friend WithEvents ribbonMain As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents pnlScreenTab As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents rbScreenLayout As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents rtiScreen As DevComponents.DotNetBar.RibbonTabItem
    ''' <summary>
    ''' The start button opens the start menu. The item containers below nest its body, item list,
    ''' text area and footer.
    ''' </summary>
    Friend WithEvents startButton As DevComponents.DotNetBar.Office2007StartButton
    Friend WithEvents itcStartMenuMain As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents itcStartMenuBody As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents itcStartMenuItems As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents cmdStartMenuOpenOtherScreen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdStartMenuSaveCurrentScreen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdStartMenuPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents itcStartMenuFooter As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents cmdStartMenuItemLaunchScreenWizard As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdExitDesigner As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents qtMainCustomizer As DevComponents.DotNetBar.QatCustomizeItem
    ''' <summary>
    ''' Item containers group ribbon items so that a RibbonBar can arrange them as one block.
    ''' </summary>
    Friend WithEvents itcScreenLayout As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents cmbRibbonScreenTiers As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents lblSelectScreenTier As DevComponents.DotNetBar.LabelItem
    Friend WithEvents barSpacer As DevComponents.DotNetBar.Bar
    Friend WithEvents cmdRibbonFourColumn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdRibbonFiveColumn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents rbAddButton As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents cmdAddMenuItemButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdAddFunctionButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdAddCouponButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents itcStartMenuText As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents lblSelectedStartMenuItemHeader As DevComponents.DotNetBar.LabelItem
    Friend WithEvents lblSelectedStartMenuItemInfo As DevComponents.DotNetBar.LabelItem
    Friend WithEvents rbButtonLayout As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents cmdMoveButtonUp As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdMoveButtonDown As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdMoveButtonLeft As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdMoveButtonRight As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdGrowButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdShrinkButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents itcButtonLayout As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents rbSaveLayout As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents cmdSaveLayout As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents itcButton As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents sdToolTip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents cmdRibbonManageTierGroup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdRibbonDailySpecial As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdRibbonShowQuantityButtons As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents itcTiers As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents rbScreenTier As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents pnlAdvancedPropertiesTab As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents rtiButtonPropertiesAdvanced As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents pnlButtonPropertiesTab As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents rtiButtonProperties As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents rbPrepCategorySequence As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents rbItem As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents lblItemName As DevComponents.DotNetBar.LabelItem
    Friend WithEvents txtScreenDescription As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents lblScreenDesc As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cmdOpenScreenLayout As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents cmdDeleteButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdSortAZ As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents lblScreenStatus As DevComponents.DotNetBar.LabelItem
    ''' <summary>
    ''' These two are plain Windows Forms LinkLabels rather than DotNetBar items, so they are
    ''' controls placed on the form, not items in a container.
    ''' </summary>
    Friend WithEvents cmdManageItem As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdManageButton As System.Windows.Forms.LinkLabel
    Friend WithEvents rbTaxOptions As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents itcTaxOptions As DevComponents.DotNetBar.ItemContainer
    ''' <summary>
    ''' The three tax buttons share one ribbon bar and one container.
    ''' </summary>
    Friend WithEvents cmdTaxed As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdTaxIncluded As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdNotTaxed As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents rbCouponReporting As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents btnReportAsDiscount As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnReportRegular As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents rbCouponCellType12Option As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents btnApplyToFirstSeparateCheck As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnDoNotApplyToFirstSeparateCheck As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' This checkbox is a DotNetBar CheckBoxItem, so it reports its state through the item's own
    ''' properties rather than a Windows Forms CheckBox.
    ''' </summary>
    Friend WithEvents chkIncludeInService2Calculations As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents lblButtonColor As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cmbPosiColor As DevComponents.DotNetBar.ComboBoxItem

#Region "Private Vars"

  ''' <summary>
  ''' Field initializers run inside the constructor, so GetCurrentMethod returns the constructor
  ''' here. Its DeclaringType is this form, which gives the log a per-class name without a
  ''' hard-coded string.
  ''' </summary>
  Private ReadOnly _logger As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

  ''' <summary>
  ''' The concept, screen and button fields stay Nothing until they are assigned, so any reader of
  ''' them must allow for Nothing.
  ''' </summary>
  Private m_Concept As Cyvofen.MELVAVEL.DataObjects.Concept = Nothing
  Private m_Screen As Cyvofen.MELVAVEL.DataObjects.Screen = Nothing
  Private m_POSiButton As POSiButtonDesigner = Nothing
  ''' <summary>
  ''' All three Boolean flags start False and are not set anywhere in this file.
  ''' </summary>
  Private m_PendingChanges As Boolean = False

  Private m_LoadingControls As Boolean = False
  Private m_ControlUpdating As Boolean = False
  ''' <summary>
  ''' The colour list starts as Nothing, not as an empty list, so it must be checked for Nothing
  ''' before it is enumerated or added to.
  ''' </summary>
  Private m_ConceptColors As List(Of Color) = Nothing

  ''' <summary>
  ''' The wizard reference starts as Nothing.
  ''' </summary>
  Private m_ScreenDesignerWizardObject As TorreTo.Shell.Wizard.AeroWizard = Nothing


#End Region

    ''' <summary>
    ''' VB runs MyBase.New and the field initializers before this body. That means the logger and
    ''' default field values already exist when InitializeComponent builds the controls declared
    ''' above.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
