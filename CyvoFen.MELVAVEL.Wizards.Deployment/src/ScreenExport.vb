' Builds, for each site, a document of order screens and menus plus a list of item-maintenance
' updates, and then writes them to XML files. Two export routes fill the same per-site containers.
' One walks the concept's object model: screens, tiered buttons, modifier groups, coupons and
' menus. The other copies prepared rows from a DataSet that LoadResultSet obtains. Both routes
' reset the site's ScreensXML and item list, add screens whose cells are filled by type-specific
' button setters, and then add menus. Save serializes each site in SiteList to Screens.xml and,
' when items were queued, to UpdateItems.xml, so Export must run for a site before Save or ToXML
' can produce anything for it.
Imports TorreTo.Shell.Core.DataManagement
Imports TorreTo.Shell.DirectoryServices.ActiveDirectory
Imports System.Xml
Imports System.IO
Imports System.IO.Path
Imports System.Text
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Deployment.POSitouch
Imports Menu = Cyvofen.MELVAVEL.DataObjects.Menu
Imports ButtonTypes = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes

''' <summary>
''' Every export path here first calls the base Export(site). This class fills the Errors, Warnings
''' and Messages it inherits and reads Concept and SiteList from the base, so a problem in one
''' screen or button is logged without stopping the rest.
''' </summary>
Public Class ScreenExport
  Inherits ImportExportObject

#Region " Member Variables "
  ''' <summary>
  ''' Passed to the data-source query in LoadResultSet; the object-model Export does not read it.
  ''' </summary>
  Private m_ExportAllModifiers As Boolean
  ''' <summary>
  ''' Handed to ToXMLDoc when Save writes each site's screen document.
  ''' </summary>
  Private m_IncludeNTags As Boolean
  ''' <summary>
  ''' Holds the site ID and full path of each UpdateItems.xml written by the most recent Save. It is
  ''' cleared at the start of every Save, so it describes only that run.
  ''' </summary>
  Private m_SiteItemExportFiles As Generic.List(Of KeyValuePair(Of Guid, String)) = New Generic.List(Of KeyValuePair(Of Guid, String))
  ''' <summary>
  ''' Holds the site ID and full path of each Screens.xml written by the most recent Save, and is
  ''' also cleared at the start of each Save.
  ''' </summary>
  Private m_SiteScreenExportFiles As Generic.List(Of KeyValuePair(Of Guid, String)) = New Generic.List(Of KeyValuePair(Of Guid, String))
  ''' <summary>
  ''' Holds the button IDs whose item-maintenance row has already been queued for a cell of type 24,
  ''' so the same row is not queued twice. It is cleared at the end of each DataSet export.
  ''' </summary>
  Private m_SpecialFunctionList As Generic.List(Of Guid) = New Generic.List(Of Guid)
#End Region

#Region " Public Properties "
  Public Property ExportAllModifiers() As Boolean
    Get
      Return m_ExportAllModifiers
    End Get
    Set(ByVal value As Boolean)
      m_ExportAllModifiers = value
    End Set
  End Property

  Public Property IncludeNTags() As Boolean
    Get
      Return m_IncludeNTags
    End Get
    Set(ByVal value As Boolean)
      m_IncludeNTags = value
    End Set
  End Property

  ''' <summary>
  ''' Returns the internal list itself, which Save fills, so callers see the file paths from the
  ''' latest run.
  ''' </summary>
  Public ReadOnly Property SiteItemExportFiles() As Generic.List(Of KeyValuePair(Of Guid, String))
    Get
      Return m_SiteItemExportFiles
    End Get
  End Property

  Public ReadOnly Property SiteScreenExportFiles() As Generic.List(Of KeyValuePair(Of Guid, String))
    Get
      Return m_SiteScreenExportFiles
    End Get
  End Property

  ''' <summary>
  ''' Exposes the live list, so a caller can read or replace the set used to suppress duplicate item
  ''' updates.
  ''' </summary>
  Public Property SpecialFuntionsList() As Generic.List(Of Guid)
    Get
      Return m_SpecialFunctionList
    End Get
    Set(ByVal value As Generic.List(Of Guid))
      m_SpecialFunctionList = value
    End Set
  End Property

#End Region

#Region " Public Events "

  ''' <summary>
  ''' Holds one screens document per site ID. Each export for a site replaces its entry instead of
  ''' merging into it.
  ''' </summary>
  Private m_SiteExports As Generic.Dictionary(Of Guid, ScreensXML) = New Generic.Dictionary(Of Guid, ScreensXML)

  Public ReadOnly Property SiteExports() As Generic.Dictionary(Of Guid, ScreensXML)
    Get
      Return m_SiteExports
    End Get
  End Property

  ''' <summary>
  ''' Holds, per site, the items to be written to UpdateItems.xml. Function-button and coupon
  ''' handling fill it during export.
  ''' </summary>
  Private m_ItemExports As Generic.Dictionary(Of Guid, PosiMenuItemList) = New Generic.Dictionary(Of Guid, PosiMenuItemList)

  Public ReadOnly Property ItemExports() As Generic.Dictionary(Of Guid, PosiMenuItemList)
    Get
      Return m_ItemExports
    End Get
  End Property

#End Region

#Region " Public Methods "

  ''' <summary>
  ''' Picks the data source by scope. With no SiteId the query runs for GroupId with the group flag
  ''' True; otherwise it runs for the single SiteId with no group. Both calls pass the modifier
  ''' options, so the result set carries what the DataSet Export overload expects.
  ''' </summary>
  Public Overrides Sub LoadResultSet()
    If SiteId = Guid.Empty Then
      ResultSet = Concept.GetExportDataSource(Guid.Empty, GroupId, Concept.ID, True, ExportAllModifiers, Concept.OptimizeModifierScreens)
    Else
      ResultSet = Concept.GetExportDataSource(SiteId, Guid.Empty, Concept.ID, False, ExportAllModifiers, Concept.OptimizeModifierScreens)
    End If
  End Sub

  ''' <summary>
  ''' Object-model export for one site. Fresh containers are created first. Next, the screens from
  ''' BuildScreenList are emitted in number order, DeleteScreens lists the unreserved numbers, and
  ''' each enabled menu is attached to its active screens. The method returns the base class result;
  ''' screen and button problems go to Errors and Warnings instead.
  ''' </summary>
  Public Overrides Function Export(ByVal site As Site) As Boolean
    Dim success As Boolean = MyBase.Export(site)

    ' Screen-number ceiling, raised to 150 only when the concept enables it; BuildScreenList
    ' applies the same rule.
    Dim iMaxScreens As Integer = 120
    If Concept.Enable150Screens Then
      iMaxScreens = 150
    End If

    ' Replacing the entry instead of reusing it discards anything left from an earlier export of
    ' the same site, so screens are never appended twice.
    If Not m_SiteExports.ContainsKey(site.ID) Then
      m_SiteExports.Add(site.ID, New ScreensXML)
    Else
      m_SiteExports(site.ID) = New ScreensXML
    End If
    If Not m_ItemExports.ContainsKey(site.ID) Then
      m_ItemExports.Add(site.ID, New PosiMenuItemList)
    Else
      m_ItemExports(site.ID) = New PosiMenuItemList
    End If

#Region " Sites"
    Dim sXML As ScreensXML = m_SiteExports(site.ID)

#Region " Screens "
    ' Filter the list of screens to export
    Dim screens As System.Collections.Generic.List(Of Screen) = Me.BuildScreenList(site)

    ' Sorting by Number makes the screens appear in NewScreens in ascending screen-number order.
    screens.Sort(Function(p1, p2) p1.Number.CompareTo(p2.Number))
    Dim bShowModifiersLabel As Boolean = False

    For Each sc As Screen In screens
      ' Site screens are not written into NewScreens. They are only referenced by number in the
      ' menus below, and their numbers are left out of DeleteScreens.
      If Not sc.IsSiteScreen Then
        ' An exception while building one screen is logged with the screen's name and the loop
        ' moves on. The partly filled OrderScreen stays in NewScreens because it was added before
        ' the failure.
        Try
          Dim os As OrderScreen = sXML.NewScreens.Add(New OrderScreen(sc.Name))
          os.ScreenId = sc.ID
          os.NumberOfColumns = sc.NumberOfColumns
          os.ShowQuantityButtons = sc.ShowQuantityButtons
          os.ScreenNumber = sc.Number
          os.Title = sc.Name
          For Each b_sb As ScreenButton In sc.MasterScreenButtons
            ' A button number of 0 means the cell has no fixed number, so it is derived from the
            ' grid as Row + Column × 11 + 1, giving 11 cells per column. For example, row 3 in
            ' column 2 gives 3 + 22 + 1 = 26.
            If b_sb.Button.Number = 0 Then
              os.Cells.Add(New Cell(b_sb.Row + (b_sb.Column * 11) + 1, b_sb.Name))
            Else
              os.Cells.Add(New Cell(b_sb.Button.Number, b_sb.Name))
            End If
            ' Each setter assigns the cell type and then maps the shared button properties through
            ' SetButton, always on the cell just added. Function buttons keep a bare cell and only
            ' add a warning. Any other type throws, which abandons the rest of this screen through
            ' the outer handler.
            Select Case b_sb.Button.ButtonType
              Case ButtonTypes.Sales
                SetSalesButton(b_sb, os.Cells(os.Cells.Count - 1), site, screens)
              Case ButtonTypes.Modifier
                SetModifierButton(b_sb, os.Cells(os.Cells.Count - 1), site, screens)
              Case ButtonTypes.ModifierFunction
                SetFunctionButton(b_sb, os.Cells(os.Cells.Count - 1), site, screens)
              Case ButtonTypes.Modifier_Function
                SetModifierFunctionButton(b_sb, os.Cells(os.Cells.Count - 1), site, screens)
              Case ButtonTypes.Coupon
                SetCouponButton(b_sb, os.Cells(os.Cells.Count - 1), site, screens)
              Case ButtonTypes.[Function]
                Warnings.Add("Discount Buttons are currently not exportable")
              Case Else
                Throw New NotSupportedException(String.Format("Button Type {0} Is not Supported", b_sb.Button.ButtonType.ToString))
            End Select
          Next
          ' Tiered buttons are added only to screens that are not modifier screens. The modifier
          ' screens made in BuildScreenList carry all their buttons as master buttons.
          If sc.ScreenType <> Screen.ScreenTypes.Modifier Then
            ' The screen's tier group decides which extra buttons this site gets. When there is no
            ' tier for the site, only the master buttons appear.
            Dim tier As ScreenTier = sc.ScreenTierGroup.GetSiteTier(site)
            If tier IsNot Nothing Then
              For Each b_sb As ScreenButton In sc.TieredScreenButtonsForTier(tier.ID)
                If b_sb.Button.Number = 0 Then
                  os.Cells.Add(New Cell(b_sb.Row + (b_sb.Column * 11) + 1, b_sb.Name))
                Else
                  os.Cells.Add(New Cell(b_sb.Button.Number, b_sb.Name))
                End If
                Dim tierCell As Cell = os.Cells(os.Cells.Count - 1)
                ' Unlike a master button, a failing tiered button is logged and skipped without
                ' abandoning the screen.
                Try
                  Select Case b_sb.Button.ButtonType
                    Case ButtonTypes.Sales
                      SetSalesButton(b_sb, tierCell, site, screens)
                    Case ButtonTypes.Modifier
                      SetModifierButton(b_sb, tierCell, site, screens)
                    Case ButtonTypes.ModifierFunction
                      SetFunctionButton(b_sb, tierCell, site, screens)
                    Case ButtonTypes.Modifier_Function
                      SetModifierFunctionButton(b_sb, tierCell, site, screens)
                    Case ButtonTypes.Coupon
                      SetCouponButton(b_sb, tierCell, site, screens)
                    Case ButtonTypes.[Function]
                      Warnings.Add("Discount Buttons are currently not exportable")
                    Case Else
                      Throw New NotSupportedException(String.Format("Button Type {0} Is not Supported", b_sb.Button.ButtonType.ToString))
                  End Select
                Catch ex As Exception
                  Me.Errors.Add(String.Format("Button {0} failed to export - {1}", b_sb.Name, ex.Message))
                End Try
              Next
            End If
          End If
          os = Nothing
        Catch ex As Exception
          Me.Errors.Add(String.Format("Error Adding Screen '{0}' to Export - {1}", sc.Name, ex.Message))
        End Try
      End If
    Next

    ' The list starts with every number from 1 to iMaxScreens, and each site screen's number is
    ' then removed. With 120 slots and site screens 5 and 7, the result is "1,2,3,4,6,8,…,120".
    Dim screenNumbersToDelete As Generic.List(Of System.String) = New Generic.List(Of System.String)
    screenNumbersToDelete.Clear()
    For sn As Integer = 1 To iMaxScreens
      screenNumbersToDelete.Add(sn.ToString)
    Next
    For Each sc As Screen In screens
      If sc.IsSiteScreen Then
        screenNumbersToDelete.Remove(sc.Number.ToString)
      End If
    Next
    ' The string overload of FlagsToString joins the remaining numbers with commas.
    m_SiteExports(site.ID).DeleteScreens = Me.FlagsToString(screenNumbersToDelete.ToArray())

    ' Menus are built after all screens exist, so each menu can take the OrderScreen entries
    ' already placed in NewScreens.
    For Each mnu As Menu In Concept.Menus
      If Not mnu.Disabled Then
        With m_SiteExports(site.ID)
          Dim nmnu As POSitouch.Menu = .UpdateMenus.Add(New POSitouch.Menu(mnu.Number, mnu.Name))
          SetMenu(nmnu, mnu, site)
          With nmnu
            For Each ms As Screen In mnu.Screens
              ' This applies the same IsActiveScreen test that BuildScreenList used to choose
              ' screens for the site.
              If Me.IsActiveScreen(ms.ID, site) Then
                If Not ms.IsSiteScreen Then
                  ' The existing entry is found by the screen's localized name, to which
                  ' BuildScreenList already renamed the screen. The menu is therefore given the
                  ' entry from NewScreens rather than a newly built one.
                  .InternalOrderScreens.Add(m_SiteExports(site.ID).NewScreens(m_SiteExports(site.ID).NewScreens.IndexOf(site.Language.GetString(ms))))
                Else
                  ' Site screens have no emitted entry, so a bare OrderScreen carrying only the
                  ' number and name is attached.
                  .InternalOrderScreens.Add(New OrderScreen(ms.Number, ms.Name))
                End If
              End If
            Next
          End With
        End With
      End If
    Next
    sXML = Nothing
#End Region

#End Region

    Return success
  End Function

#End Region

#Region " ToXML Method "

  ''' <summary>
  ''' Returns the site's serialized screens document, or an empty string when Export has not run for
  ''' that site.
  ''' </summary>
  Public Overrides Function ToXML(ByVal siteId As System.Guid) As System.String
    If m_SiteExports.ContainsKey(siteId) Then
      Return m_SiteExports(siteId).ToXML
    Else
      Return String.Empty
    End If
  End Function

#End Region

#Region " Save Method "

  ''' <summary>
  ''' Writes each site in SiteList to path\SiteNumber\Screens.xml, then writes its item updates into
  ''' the same folder. For example, path "out" and site number 12 give out\12\Screens.xml. A site
  ''' that was never exported raises an error on lookup, which is logged like any other failure.
  ''' </summary>
  Public Overrides Function Save(ByVal path As String) As Boolean
    Dim success As Boolean = True
    Dim writeMessages As Generic.List(Of String) = New Generic.List(Of String)

    ' Resetting here makes the two file lists report only this run.
    m_SiteScreenExportFiles.Clear()
    m_SiteItemExportFiles.Clear()
    writeMessages.Clear()

    For Each site As Site In SiteList
      ' When one site fails, the result becomes False and the site is logged, but the following
      ' sites are still written.
      Try
        Dim d As XmlDocument = New XmlDocument
        Dim sn As String = String.Format("{0}\{1}\Screens.xml", path, site.SiteNumber)

        ' The message is built before the file is written, but it is published only if the whole
        ' run ends with no errors.
        writeMessages.Add(String.Format("Saved {0} Screen(s) and {1} Menu(s) To File '{2}'", m_SiteExports(site.ID).NewScreens.Count, m_SiteExports(site.ID).UpdateMenus.Count, sn))

        ' Creates the site folder, and any missing parent folders, before saving into it.
        Directory.CreateDirectory(GetDirectoryName(sn))
        d = m_SiteExports(site.ID).ToXMLDoc(Me.IncludeNTags)
        d.Normalize()
        d.Save(sn)
        m_SiteScreenExportFiles.Add(New KeyValuePair(Of Guid, String)(site.ID, sn))

        ' The trailing backslash is needed because SaveItemUpdates appends the file name directly
        ' to this string.
        Me.SaveItemUpdates(site, String.Format("{0}\{1}\", path, site.SiteNumber))
        d = Nothing
      Catch
        Me.Errors.Add(String.Format("An error occured during the creation of site {0}", site))
        success = False
      End Try
    Next

    ' Saved-file messages are withheld whenever Errors holds anything, including errors from the
    ' export phase, so they appear only for an error-free run.
    If Me.Errors.Count = 0 Then
      For Each msg As String In writeMessages
        Me.Messages.Add(msg)
      Next
    End If

    Return success
  End Function

  ''' <summary>
  ''' Writes the site's queued items as MenuItem elements under an ItemMaintenance root element.
  ''' When nothing is queued, no file is written or recorded. Export must already have created this
  ''' site's entry in m_ItemExports.
  ''' </summary>
  Private Sub SaveItemUpdates(ByVal site As Site, ByVal Path As String)
    If m_ItemExports(site.ID).Count > 0 Then
      Dim d As XmlDocument = New XmlDocument
      Dim fp = String.Format("{0}UpdateItems.xml", Path)
      Dim writeMessages As Generic.List(Of String) = New Generic.List(Of String)
      writeMessages.Clear()
      ' On failure the item count and path are logged, and the file is not added to
      ' SiteItemExportFiles.
      Try
        Dim im As XmlNode = d.AppendChild(d.CreateElement("ItemMaintenance"))
        For Each i As PosiMenuItem In m_ItemExports(site.ID)
          i.SaveToNode(im.AppendChild(d.CreateElement("MenuItem")))
        Next
        im = Nothing
        writeMessages.Add(String.Format("Saved {0} Items To File '{1}'", m_ItemExports(site.ID).Count, fp))
        d.Normalize()
        d.Save(fp)
        m_SiteItemExportFiles.Add(New KeyValuePair(Of Guid, String)(site.ID, fp))
      Catch ex As Exception
        Me.Errors.Add(String.Format("Error Save {0} Items to File '{1}' - {2}", m_ItemExports(site.ID).Count, fp, ex.Message))

      Finally
        d = Nothing
      End Try
      ' The same gate as in Save applies: the saved-file message is added only when Errors is
      ' empty.
      If Me.Errors.Count = 0 Then
        For Each msg As String In writeMessages
          Me.Messages.Add(msg)
        Next
      End If
    End If
  End Sub


#End Region

#Region " Build Screen List "
  ''' <summary>
  ''' Decides which screens a site gets and assigns each one a number. Active concept screens come
  ''' first, then screens reached through lower-price-level buttons, then modifier screens built
  ''' from active modifier groups, and finally one extra empty modifier screen if room remains.
  ''' Fixed numbers are reserved first, and screens numbered 0 then take the lowest free slots.
  ''' Screens are renamed into the site's language along the way, which the menu lookup in Export
  ''' depends on.
  ''' </summary>
  Private Function BuildScreenList(ByVal Site As Site) As Generic.List(Of Screen)
    Dim screensToExport As Generic.List(Of Screen) = New Generic.List(Of Screen)
    Dim masterScreens As Generic.Dictionary(Of Integer, Screen) = New Generic.Dictionary(Of Integer, Screen)
    Dim finalScreenList As Generic.List(Of Screen) = New Generic.List(Of Screen)
    Dim iMaxScreens As Integer = 120
    If Concept.Enable150Screens Then
      iMaxScreens = 150
    End If


    'Load the first pass of the screens by site that have been assigned on a menu.

    For sncnt As Integer = 1 To iMaxScreens
      ' Every slot from 1 to iMaxScreens starts as Nothing; a slot that holds a screen means its
      ' number is taken.
      masterScreens.Add(sncnt, Nothing)
    Next

    ' Site screens and screens with a positive number claim that number directly. When two screens
    ' claim the same number, the later claim overwrites the slot.
    For Each scr As Screen In Concept.Screens
      If Me.IsActiveScreen(scr.ID, Site) Then
        scr.Name = Site.Language.GetString(scr)
        finalScreenList.Add(scr)
        If scr.IsSiteScreen Then
          Me.Messages.Add(String.Format("Screen {0} is using static screen number {1}", scr.Name, scr.Number))
          masterScreens(scr.Number) = scr
        Else
          If scr.Number > 0 Then
            Me.Messages.Add(String.Format("Screen {0} is using static screen number {1}", scr.Name, scr.Number))
            masterScreens(scr.Number) = scr
          End If
        End If

        'Find function buttons that navigate to a screen that is not in the export yet.
        'If there is one we need to add that screen to the export.
        For Each sb As ScreenButton In scr.MasterScreenButtons
          ' A lower-price-level button jumps to another screen, so that target must be exported
          ' even when it is not on any of the site's menus.
          If sb.ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.LowerPriceLevel Then
            'NOT WORKING FOR GROUP EXPORTS
            If Not finalScreenList.Contains(Concept.Screen(sb.Button.Properties.AlternateScreenId)) Then
              If Not screensToExport.Contains(Concept.Screen(sb.Button.Properties.AlternateScreenId)) Then
                ' A button whose target screen is missing produces a warning, and nothing is
                ' added.
                If sb.Button.Properties.AlternateScreen Is Nothing Then
                  Warnings.Add(String.Format("Button-{0} on Screen {1}, points to no screen. SPCWIN crash will result if pressed.", sb.Button.Name, scr.Name))
                Else
                  screensToExport.Add(Concept.Screen(sb.Button.Properties.AlternateScreenId))
                End If
              End If
            End If
          End If
        Next
      End If
    Next 'Next screen 

    ' Passes repeat until one finds no new target, so a chain of jumps such as A to B to C pulls
    ' in every screen along it. addingScreens remembers the targets already queued, so the same ID
    ' cannot trigger another pass.
    Dim needToAdd As Boolean = True
    Dim addingScreens As System.Collections.Generic.List(Of Guid) = New System.Collections.Generic.List(Of Guid)

    Do While needToAdd
      needToAdd = False
      For Each sc As Screen In screensToExport
        For Each sb As ScreenButton In sc.MasterScreenButtons
          If sb.ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.LowerPriceLevel Then
            'NOT WORKING FOR GROUP EXPORTS
            If Not finalScreenList.Contains(Concept.Screen(sb.Button.Properties.AlternateScreenId)) Then
              If Not screensToExport.Contains(Concept.Screen(sb.Button.Properties.AlternateScreenId)) Then
                If sb.Button.Properties.AlternateScreen IsNot Nothing AndAlso Not addingScreens.Contains(sb.Button.Properties.AlternateScreenId) Then
                  addingScreens.Add(sb.Button.Properties.AlternateScreenId)
                  needToAdd = True
                End If
              End If
            End If
          End If
        Next
      Next
      If needToAdd Then
        For Each ai As Guid In addingScreens
          If Not screensToExport.Contains(Concept.Screen(ai)) Then
            screensToExport.Add(Concept.Screen(ai))
          End If
        Next
      End If
    Loop

    ' Screens reached only through jumps are renamed and given reserved numbers in the same way as
    ' menu screens.
    For Each sc As Screen In screensToExport
      If Not finalScreenList.Contains(sc) Then
        sc.Name = Site.Language.GetString(sc)
        finalScreenList.Add(sc)
        If sc.IsSiteScreen Then
          Me.Messages.Add(String.Format("Screen {0} is using static screen number {1}", sc.Name, sc.Number))
          masterScreens(sc.Number) = sc
        Else
          If sc.Number > 0 Then
            Me.Messages.Add(String.Format("Screen {0} is using static screen number {1}", sc.Name, sc.Number))
            masterScreens(sc.Number) = sc
          End If
        End If
      End If
    Next

#Region "Modifier Groups"

    ' screensToAdd holds only the modifier screens built in this section, so unnumbered groups are
    ' packed onto those screens alone, numbered ones included.
    Dim screensToAdd As New Generic.List(Of Screen)
    For Each Modifier As ModifierGroup In Concept.ModifierGroups
      If Me.IsActiveModifierGroup(Modifier.ID, Site) Then
        Dim modset As Screen = Nothing
        ' A numbered group gets its own screen at that number. Each of its modifiers becomes a
        ' button numbered by its sequence number, and ScreenTierID records the group, which the
        ' GetModifier lookups match on.
        If Modifier.Number > 0 Then
          Me.Messages.Add(String.Format("Modifier Group {0} is using static screen number {1}", Modifier.Name, Modifier.Number))
          modset = Concept.CreateScreen(Modifier.Name, Modifier.Number)
          modset.NumberOfColumns = 5
          modset.ScreenType = Screen.ScreenTypes.Modifier
          finalScreenList.Add(modset)
          screensToAdd.Add(modset)
          masterScreens(Modifier.Number) = modset
          For Each mgb As ModifierGroupButton In Modifier.Modifiers
            Dim sb As New ScreenButton(mgb.Button)
            sb.Button.Number = mgb.SequenceNumber
            sb.ButtonProperties = mgb.Button.Properties
            sb.ID = mgb.ID
            sb.ScreenTierID = Modifier.ID
            modset.MasterScreenButtons.Add(sb)
          Next
        Else
          'We need to do some magic here to group up the modifiers that are modset
          'when the modset is number is 0.
          For Each ModifierScreen As Screen In screensToAdd
            ' An unnumbered group joins the first built modifier screen that can take all of its
            ' modifiers within 55 buttons; otherwise a new "Modifiers" screen is started. For
            ' example, a screen with 40 buttons accepts a group of 15 (55 in total) but not a
            ' group of 16 (56).
            If ModifierScreen.MasterScreenButtons.Count + Modifier.Modifiers.Count <= 55 Then
              modset = ModifierScreen
              Exit For
            End If
          Next
          If modset Is Nothing Then
            modset = Concept.CreateScreen("Modifiers", 0)
            modset.NumberOfColumns = 5
            modset.ScreenType = Screen.ScreenTypes.Modifier
            finalScreenList.Add(modset)
            screensToAdd.Add(modset)
          End If
          For Each mgb As ModifierGroupButton In Modifier.Modifiers
            With modset
              Dim sb As New ScreenButton(mgb.Button)
              ' Buttons are numbered consecutively after those already on the screen: a screen
              ' with 12 buttons gives the next modifiers 13, 14 and so on.
              sb.Button.Number = .MasterScreenButtons.Count + 1
              sb.ButtonProperties = mgb.Button.Properties
              sb.ID = mgb.ID
              sb.ScreenTierID = Modifier.ID
              .MasterScreenButtons.Add(sb)
            End With
          Next
        End If
      End If
    Next
#End Region

    ' The extra empty modifier screen is added only while the list is still below the screen
    ' ceiling.
    If finalScreenList.Count < iMaxScreens Then
      Dim coreModifierScreen As Screen = Concept.CreateScreen("Modifiers", 0)
      coreModifierScreen.ScreenType = Screen.ScreenTypes.Modifier
      coreModifierScreen.NumberOfColumns = 5
      finalScreenList.Add(coreModifierScreen)
    End If

    ' A screen numbered 0 takes the first empty slot found among the keys, which were added from 1
    ' upward, and the slot is then marked as taken. If every slot is full, the screen keeps 0 and
    ' is stored under key 0.
    For Each ssc As Screen In finalScreenList
      If ssc.Number = 0 Then
        For Each key As Integer In masterScreens.Keys
          If masterScreens(key) Is Nothing Then
            ssc.Number = key
            Exit For
          End If
        Next
        masterScreens(ssc.Number) = ssc
      End If
    Next

    Return finalScreenList
  End Function

#End Region

#Region " Is Active Screen "
  ''' <summary>
  ''' A screen is active for a site when some menu contains it and that menu, its project and the
  ''' screen's own project are all enabled, and the site also includes the screen's project. The
  ''' first qualifying menu ends the search.
  ''' </summary>
  Private Function IsActiveScreen(ByVal ScreenId As Guid, ByVal Site As Site) As Boolean
    Dim bIsActive As Boolean = False
    For Each m As Menu In Concept.Menus
      If Not (m.Disabled OrElse m.Project.Disabled OrElse Concept.Screens.Item(ScreenId).Project.Disabled) Then
        If m.Screens.Contains(ScreenId) AndAlso Site.Projects.Contains(Concept.Screens.Item(ScreenId).Project.ID) Then
          bIsActive = True
          Exit For
        End If
      End If
    Next
    Return bIsActive
  End Function
#End Region


#Region " Is Active Modifier Group "
  ''' <summary>
  ''' A group counts as active when the summed count of rows that reference it in the two modifier
  ''' tables is above zero. The query runs on the site's connection with the group ID as a
  ''' parameter, so the result depends on that database rather than on the concept objects.
  ''' </summary>
  Private Function IsActiveModifierGroup(ByVal ModifierGroupId As Guid, ByVal Site As Site) As Boolean
    Dim bIsActive As Boolean = True
    Dim sqlCommand As New System.Text.StringBuilder
    sqlCommand.AppendLine("SELECT Sum(ModifierGroupCount) FROM (")
    sqlCommand.AppendLine("SELECT Count(ModifierGroupId) AS ModifierGroupCount FROM [MELVAVEL.Buttons.Modifiers.Buttons] WHERE ModifierGroupId = @ModifierGroupId")
    sqlCommand.AppendLine("UNION ALL")
    sqlCommand.AppendLine("SELECT Count(ModifierGroupId) AS ModifierGroupCount FROM [MELVAVEL.Buttons.Modifiers] WHERE ModifierGroupId = @ModifierGroupId")
    sqlCommand.AppendLine(") ModifierTable")
    bIsActive = CType(Site.Connection.ExecuteScalar(sqlCommand.ToString, New SqlClient.SqlParameter("@ModifierGroupId", ModifierGroupId)), Integer) > 0
    If bIsActive Then
    End If
    Return bIsActive
  End Function

#End Region

#Region " Get Screen Number By Id "
  ''' <summary>
  ''' Returns the number of the screen with the given ID, or 0 when it is not in the list.
  ''' SetFunctionButton treats 0 as an invalid target.
  ''' </summary>
  Private Function GetScreenNumberById(ByVal ScreenId As Guid, ByVal Screens As Generic.List(Of Screen)) As Integer

    Dim number As Integer = 0

    For Each screen As Screen In Screens
      If screen.ID = ScreenId Then
        number = screen.Number
        Exit For
      End If
    Next

    Return number

  End Function

  ''' <summary>
  ''' Performs the same lookup, keyed by the button's own ScreenID.
  ''' </summary>
  Private Function GetButtonScreenNumber(ByVal Button As ScreenButton, ByVal Screens As Generic.List(Of Screen)) As Integer

    Dim number As Integer = 0

    For Each screen As Screen In Screens
      If screen.ID = Button.ScreenID Then
        number = screen.Number
        Exit For
      End If
    Next
    Return number
  End Function

  ''' <summary>
  ''' Searches the modifier screens for a button that is one of this modifier's group buttons and is
  ''' tagged with its group. The first such screen with a positive number is returned; otherwise the
  ''' result is 0.
  ''' </summary>
  Private Function GetModifierScreenNumber(ByVal Modifier As Modifier, ByVal Screens As Generic.List(Of Screen)) As Integer

    Dim number As Integer = 0

    For Each screen As Screen In Screens
      If screen.ScreenType = Screen.ScreenTypes.Modifier Then
        For Each button As ScreenButton In screen.MasterScreenButtons
          If Modifier.ModifierGroupButtons.Contains(button.ID) AndAlso button.ScreenTierID = Modifier.ModifierGroupId Then
            number = screen.Number
          End If
        Next
        If number > 0 Then
          Exit For
        End If
      End If
    Next

    Return number
  End Function

  ''' <summary>
  ''' Unlike the overload above, this one keeps scanning, so the last modifier screen holding the
  ''' button wins. It returns 0 when none matches.
  ''' </summary>
  Private Function GetModifierScreenNumber(ByVal Button As ModifierGroupButton, ByVal Screens As Generic.List(Of Screen)) As Integer

    Dim number As Integer = 0

    For Each screen As Screen In Screens
      If screen.ScreenType = Screen.ScreenTypes.Modifier Then
        For Each button_scr As ScreenButton In screen.MasterScreenButtons
          If Button.ID = button_scr.ID AndAlso button_scr.ScreenTierID = Button.ModifierGroupId Then
            number = screen.Number
          End If
        Next
      End If
    Next

    Return number
  End Function

  ''' <summary>
  ''' Collects the cell numbers of every button on a modifier screen that belongs to this modifier's
  ''' group, each number once, joined with commas. For example, matches on cells 3, 5 and 3 give
  ''' "3,5".
  ''' </summary>
  Private Function GetModifierCellNumbers(ByVal Modifier As Modifier, ByVal Screens As Generic.List(Of Screen)) As String
    Dim cells As New Generic.List(Of Integer)
    For Each button As ModifierGroupButton In Modifier.ModifierGroupButtons
      For Each screen As Screen In Screens
        If screen.ScreenType = Screen.ScreenTypes.Modifier Then
          For Each button_scr As ScreenButton In screen.MasterScreenButtons
            If Modifier.ModifierGroupButtons.Contains(button_scr.ID) AndAlso button_scr.ScreenTierID = Modifier.ModifierGroupId Then
              If Not cells.Contains(button_scr.Button.Number) Then
                cells.Add(button_scr.Button.Number)
              End If
            End If
          Next
        End If
      Next
    Next
    Return FlagsToString(cells.ToArray)
  End Function

  ''' <summary>
  ''' Returns the button number of the matching modifier-screen button, with the last match winning,
  ''' or 0 when none matches.
  ''' </summary>
  Private Function GetModifierCellNumber(ByVal Button As ModifierGroupButton, ByVal Screens As Generic.List(Of Screen)) As Integer

    Dim number As Integer = 0

    For Each screen As Screen In Screens
      If screen.ScreenType = Screen.ScreenTypes.Modifier Then
        For Each button_scr As ScreenButton In screen.MasterScreenButtons
          If Button.ID = button_scr.ID AndAlso button_scr.ScreenTierID = Button.ModifierGroupId Then
            number = button_scr.Button.Number
          End If
        Next
      End If
    Next

    Return number
  End Function

  Private Sub AddModifiers(ByVal Button As ScreenButton, ByVal Cell As Cell, ByVal Site As Site, ByVal Screens As Generic.List(Of Screen))
    For Each modifier As Modifier In Button.Button.Modifiers
      If modifier.ModifierGroupButtons.Count > 0 Then
        Dim mtype As Integer = 0
        Select Case modifier.Type
          Case Modifier.ModifierTypes.Modifier
            mtype = 0
          Case Modifier.ModifierTypes.Condition
            mtype = 1
          Case Modifier.ModifierTypes.AddCondition
            mtype = 2
          Case Modifier.ModifierTypes.Prompt
            mtype = 3
          Case Modifier.ModifierTypes.ComboQuantity
            mtype = 7
        End Select

      End If
    Next
  End Sub


#End Region

#Region " Flags To String "
  ''' <summary>
  ''' Joins the values with commas and trims the trailing comma, so {"1","2"} gives "1,2" and no
  ''' values give "".
  ''' </summary>
  Private Function FlagsToString(ByVal ParamArray Flags As System.String()) As String
    Dim sb As New System.Text.StringBuilder
    For Each flag As String In Flags
      sb.AppendFormat("{0},", flag)
    Next
    If sb.Length > 0 Then sb.Length -= 1
    Return sb.ToString
  End Function

  ''' <summary>
  ''' Each Decimal is converted to its string form before joining, and any spaces are removed from
  ''' the result. SetButton uses this overload for the ten prices.
  ''' </summary>
  Private Function FlagsToString(ByVal ParamArray Flags As Decimal()) As String
    Dim sb As New System.Text.StringBuilder
    For Each flag As String In Flags
      sb.AppendFormat("{0},", flag.ToString)
    Next
    If sb.Length > 0 Then sb.Length -= 1
    Return sb.ToString.Replace(" ", "")
  End Function


  ''' <summary>
  ''' Integer overload, used for category and cell-number lists; it joins the values the same way
  ''' and strips spaces.
  ''' </summary>
  Private Function FlagsToString(ByVal ParamArray Flags As Integer()) As String
    Dim sb As New System.Text.StringBuilder
    For Each flag As String In Flags
      sb.AppendFormat("{0},", flag.ToString)
    Next
    If sb.Length > 0 Then sb.Length -= 1
    Return sb.ToString.Replace(" ", "")
  End Function

  ''' <summary>
  ''' Writes Y for True and N for False, so {True, False, True} gives "Y,N,Y".
  ''' </summary>
  Private Function FlagsToString(ByVal ParamArray Flags As Boolean()) As String
    Dim sb As New System.Text.StringBuilder
    For Each flag As Boolean In Flags
      If flag = True Then
        sb.Append("Y,")
      Else
        sb.Append("N,")
      End If
    Next
    If sb.Length > 0 Then sb.Length -= 1
    Return sb.ToString.Replace(" ", "")
  End Function

  ''' <summary>
  ''' Joins the sequence numbers of the given group buttons, in the order passed.
  ''' </summary>
  Private Function FlagsToString(ByVal ParamArray Flags As ModifierGroupButton()) As String
    Dim sb As New System.Text.StringBuilder
    For Each flag As Cyvofen.MELVAVEL.DataObjects.ModifierGroupButton In Flags
      sb.AppendFormat("{0},", flag.SequenceNumber.ToString)
    Next
    If sb.Length > 0 Then sb.Length -= 1
    Return sb.ToString
  End Function

  ''' <summary>
  ''' Writes one entry per shift level from 1 to ShiftLevelCount: the override's price level, or 0
  ''' when that level has no override. With 3 levels and only level 2 overridden to price level 5,
  ''' the result is "0,5,0". The dictionary needs a key for every level, or the indexer throws.
  ''' </summary>
  Private Function FlagsToString(ByVal Flags As Generic.Dictionary(Of Integer, Cyvofen.MELVAVEL.DataObjects.MenuShiftOverride)) As String
    Dim sb As New System.Text.StringBuilder
    For flagcount As Integer = 1 To ShiftTier.ShiftLevelCount
      If Flags(flagcount) IsNot Nothing Then
        sb.AppendFormat("{0},", Flags(flagcount).OverrideShiftPriceLevel.ToString)
      Else
        sb.AppendFormat("0,")
      End If
    Next
    If sb.Length > 0 Then sb.Length -= 1
    Return sb.ToString.Replace(" ", "")
  End Function

  ''' <summary>
  ''' Writes one Y or N per tax level up to TaxLevelCount. Y appears only when an override exists
  ''' for that level and its OverrideTax is set.
  ''' </summary>
  Private Function FlagsToString(ByVal Flags As Generic.Dictionary(Of Integer, Cyvofen.MELVAVEL.DataObjects.MenuTaxOverride)) As String
    Dim sb As New System.Text.StringBuilder
    For flagcount As Integer = 1 To TaxTier.TaxLevelCount
      If Flags(flagcount) IsNot Nothing Then
        If Flags(flagcount).OverrideTax Then
          sb.AppendFormat("Y,")
        Else
          sb.AppendFormat("N,")
        End If
      Else
        sb.AppendFormat("N,")
      End If
    Next
    If sb.Length > 0 Then sb.Length -= 1
    Return sb.ToString.Replace(" ", "")
  End Function

#End Region


#Region " Screen Mapping "
#Region " Set Button "
  ''' <summary>
  ''' Copies the shared button properties onto a cell for the object-model export. The type-specific
  ''' setters assign CellType before calling this method, because the checks for types 4, 5 and 9
  ''' below read it. It finishes by passing the same arguments to AddModifiers.
  ''' </summary>
  Private Sub SetButton(ByVal Button As ScreenButton, ByVal Cell As Cell, ByVal Site As Site, ByVal Screens As Generic.List(Of Screen))
    With Cell
      .CellName = Site.Language.GetString(Button)
      .BitMapNumber = 0
      ' Only a type 9 cell takes MustDecreasePrice from MemoReplacesMainItemName.
      If .CellType = 9 Then
        .MustDecreasePrice = Button.ButtonProperties.MemoReplacesMainItemName
      End If
      ' A type 4 or type 5 cell fills one of the two flags from AllowModifiersOptionSet. Every
      ' other type maps both flags from their own properties.
      If .CellType = 4 Then
        .Cell4IsAnOptionSet = Button.ButtonProperties.AllowModifiersOptionSet
      ElseIf .CellType = 5 Then
        .Cell5Cell4CanBeSet = Button.ButtonProperties.AllowModifiersOptionSet
      Else
        .Cell4IsAnOptionSet = Button.ButtonProperties.IsOptionSet
        .Cell5Cell4CanBeSet = Button.ButtonProperties.AllowModifiersOptionSet
      End If
      .CellSize = Button.ButtonProperties.DefaultSize
      ' The concept color whose POS number equals the button's default color is used. With no
      ' match, CellColor keeps its previous value.
      For Each mcolor As ColorMap In Site.Concept.Colors
        If mcolor.POSColorNumber = Button.ButtonProperties.DefaultColor Then
          .CellColor = mcolor.ConceptColorNumber
          Exit For
        End If
      Next
      .CouponHighestFree = Button.ButtonProperties.CoversFromItemPrice
      .CoversFromAmount = Button.ButtonProperties.CoversFromItemPrice
      .Customers = Button.ButtonProperties.NumberCustomers
      .EliminateFromGratuity = Button.ButtonProperties.ExcludeFromGratuity
      .EliminateFromServiceCharge = Button.ButtonProperties.ExcludeFromServiceCharge
      .EliminateFromServiceCharge2 = Button.ButtonProperties.ExcludeFromServiceCharge2
      .ExcludeFromCheck = Button.ButtonProperties.ExcludeGuestCheckPrint
      .ExcludeFromCouponValue = Button.ButtonProperties.ExcludeCoupons
      .Exclusive = Button.ButtonProperties.OneDiscountPerCheck
      .InventoryNumber = Button.Button.Item.Number
      .MajorCategory = Button.Button.Item.MajorCategory.Number
      .Manager = Button.ButtonProperties.RequiresManager
      .MinorCategory = Button.Button.Item.MinorCategory.Number
      .MixModGroups = Button.ButtonProperties.MixModGroups
      ' Open-dollar, dollar-off coupons always get both pop-up flags turned off; every other
      ' button derives them from its hide settings.
      If Button.Button.Coupon IsNot Nothing Then
        If Button.Button.Coupon.CouponType = Coupon.CouponTypes.DollarOff And Button.Button.Coupon.IsOpenDollar Then
          .Modify = False
          .ModifyMays = False
        Else
          .Modify = Not Button.Button.Properties.HideAutoModifierPopUp
          .ModifyMays = Not Button.Button.Properties.HideMaySelectPopUp
        End If
      Else
        .Modify = Not Button.Button.Properties.HideAutoModifierPopUp
        .ModifyMays = Not Button.Button.Properties.HideMaySelectPopUp
      End If

      .MustAskSeatNumber = Button.Button.Properties.RequiresSeatNumber
      .PreOption = Button.ButtonProperties.PreOption
      Dim bHasOverride As Boolean = False
      Dim iPrepCategory As Integer
      ' A prep-category override for this site wins over the button's default category. If the
      ' override's category is not among the concept's prep categories, 0 is exported.
      If Button.ButtonProperties.PrepCategoryOverride.Count > 0 Then
        For Each pco As ButtonPropertiesPrepCategoryOverride In Button.ButtonProperties.PrepCategoryOverride
          If pco.SiteId = Site.ID Then
            bHasOverride = True
            'Find the prep category.
            For Each pc As PrepCategory In Concept.PrepCategories
              If pco.PrepCategoryId = pc.ID Then
                iPrepCategory = pc.Number
                Exit For
              End If
            Next
            Exit For
          End If
        Next
      End If

      If bHasOverride Then
        .PrepCategory = iPrepCategory
      Else
        ' With neither an override nor a default category, PrepCategory is left unchanged.
        If Button.ButtonProperties.PrepCategory IsNot Nothing Then
          .PrepCategory = Button.ButtonProperties.PrepCategory.Number
        End If
      End If

      If Button.ButtonProperties.PrepSequence IsNot Nothing Then
        .PrepSequence = Button.ButtonProperties.PrepSequence.Number
      End If
      ' Option routing is exported only for Modifier and Modifier_Function buttons.
      Select Case Button.Button.ButtonType
        Case ButtonTypes.Modifier
          .OptionRouting = Button.ButtonProperties.RoutingOption
        Case ButtonTypes.Modifier_Function
          .OptionRouting = Button.ButtonProperties.RoutingOption
      End Select
      .Price10IsPriceTableNumber = Button.ButtonProperties.ItemUsesPriceTableFile


      ' Exports the item's site prices for levels 1 to 10, joined with commas through the Decimal
      ' overload.
      .Prices = FlagsToString(Button.Button.Item.GetPrice(Site, 1), _
                                Button.Button.Item.GetPrice(Site, 2), _
                                Button.Button.Item.GetPrice(Site, 3), _
                                Button.Button.Item.GetPrice(Site, 4), _
                                Button.Button.Item.GetPrice(Site, 5), _
                                Button.Button.Item.GetPrice(Site, 6), _
                                Button.Button.Item.GetPrice(Site, 7), _
                                Button.Button.Item.GetPrice(Site, 8), _
                                Button.Button.Item.GetPrice(Site, 9), _
                                Button.Button.Item.GetPrice(Site, 10))


      .PrintScaleLabel = Button.ButtonProperties.PrintScaleLabel

      ' With ExportCoversPre64x set, sales and modifier buttons export covers multiplied by ten,
      ' so 1.5 covers become 15. Other types, and the normal setting, pass the value through
      ' unchanged.
      If Concept.ExportCoversPre64x Then
        Select Case Button.Button.ButtonType
          Case ButtonTypes.Sales
            .Quantity = Button.ButtonProperties.Covers * 10
          Case ButtonTypes.Modifier
            .Quantity = Button.ButtonProperties.Covers * 10
          Case Else
            .Quantity = Button.ButtonProperties.Covers
        End Select
      Else
        .Quantity = Button.ButtonProperties.Covers
      End If
      .Reorder = Button.ButtonProperties.HasReorder

      ' ModifierFunction buttons reuse SpecialTaxes to carry BulkActivation.
      Select Case Button.Button.ButtonType
        Case ButtonTypes.ModifierFunction
          .SpecialTaxes = Button.ButtonProperties.BulkActivation
        Case Else
          .SpecialTaxes = Button.ButtonProperties.HasSpecialTaxes
      End Select
      '************************ Export Per Button Taxes
      .TaxFlags = FlagsToString(Site.TaxTier.GetItemTaxes(Button.Button.Item)(1), _
                                Site.TaxTier.GetItemTaxes(Button.Button.Item)(2), _
                                Site.TaxTier.GetItemTaxes(Button.Button.Item)(3), _
                                Site.TaxTier.GetItemTaxes(Button.Button.Item)(4))
    End With

    AddModifiers(Button, Cell, Site, Screens)

  End Sub
#End Region

#Region " Set Sales Button "
  ''' <summary>
  ''' Maps the item type to cell type 1, 7 or 6. Other item types leave CellType unchanged before
  ''' SetButton runs.
  ''' </summary>
  Private Sub SetSalesButton(ByVal Button As ScreenButton, ByVal Cell As Cell, ByVal Site As Site, ByVal Screens As Generic.List(Of Screen))

    Select Case Button.ButtonProperties.ItemType
      Case ButtonProperties.ItemTypes.Regular
        Cell.CellType = 1
      Case ButtonProperties.ItemTypes.NotOn10Key
        Cell.CellType = 7
      Case ButtonProperties.ItemTypes.[Public]
        Cell.CellType = 6
    End Select

    SetButton(Button, Cell, Site, Screens)

  End Sub
#End Region

#Region " Set Modifer Button "
  ''' <summary>
  ''' Only a true Modifier button becomes cell type 4. Combo items set MainItem, and check items set
  ''' both MainItem and CheckFileOnly, before SetButton runs.
  ''' </summary>
  Private Sub SetModifierButton(ByVal Button As ScreenButton, ByVal Cell As Cell, ByVal Site As Site, ByVal Screens As Generic.List(Of Screen))

    If Button.Button.ButtonType = ButtonTypes.Modifier Then
      Cell.CellType = 4
    End If

    Select Case Button.ButtonProperties.ModifierType
      Case ButtonProperties.ModifierButtonTypes.Modifier
      Case ButtonProperties.ModifierButtonTypes.ComboItem
        Cell.MainItem = "Y"
      Case ButtonProperties.ModifierButtonTypes.CheckItem
        Cell.MainItem = "Y"
        Cell.CheckFileOnly = "Y"
    End Select

    SetButton(Button, Cell, Site, Screens)

  End Sub
#End Region

#Region " Function Button Section "
#Region " Set Function Button "
  ''' <summary>
  ''' Picks a cell type for each function type and then maps the shared properties through
  ''' SetButton. A function type not listed here leaves CellType as it was.
  ''' </summary>
  Private Sub SetFunctionButton(ByVal Button As ScreenButton, ByVal Cell As Cell, ByVal Site As Site, ByVal Screens As Generic.List(Of Screen))

    Dim ToScreen As Integer
    Select Case Button.ButtonProperties.FunctionType
      Case ButtonProperties.FunctionTypes.RoundsOrder
        Cell.CellType = 17

      Case ButtonProperties.FunctionTypes.CopyEndorsement
        Cell.CellType = 20

      Case ButtonProperties.FunctionTypes.FindScreenPerformFunction
        Cell.CellType = 22

      Case ButtonProperties.FunctionTypes.GeneralMultiplier
        Cell.CellType = 21
        ' This produces only a warning: the cell is still exported when the first modifier's first
        ' group button is not a general-modifier function.
        If Button.Button.Modifiers.Count > 0 AndAlso Button.Button.Modifiers(0).ModifierGroupButtons.Count > 0 AndAlso Button.Button.Modifiers(0).ModifierGroupButtons(0).Button.ButtonType = ButtonTypes.Modifier_Function AndAlso Button.Button.Modifiers(0).ModifierGroupButtons(0).Button.Properties.ModifierFunction = ButtonProperties.ModifierFunctions.GeneralModifier Then
        Else
          Warnings.Add(String.Format("Button {0} does not have an associated General Multiplier Modifier Configured, This button will not function properly.", Button.Name))
        End If

      Case ButtonProperties.FunctionTypes.SameAsSpecialInstruction
        Cell.CellType = 23

      Case ButtonProperties.FunctionTypes.LowerPriceLevel
        Cell.CellType = 24
        ' The target screen's number becomes the item's level 1 price, replacing its existing
        ' prices, and the item is queued for UpdateItems.xml. For example, a target numbered 42
        ' gives price 1 = 42. A target that is absent from Screens gives 0 and only a warning.
        ToScreen = GetScreenNumberById(Button.Button.Properties.AlternateScreenId, Screens)
        If ToScreen = 0 Then
          Warnings.Add(String.Format("Function button {0} navigates to an invalid screen. (the screen is either not on a menu, or the menu is disabled).", Button.Name))
        Else
          Button.Button.Item.Prices.Clear(False)
          Button.Button.Item.Prices.Add(New Price(1, New Decimal(ToScreen)))
          Me.m_ItemExports(Site.ID).Add(New PosiMenuItem(Button.Button.Item, Site, True))
          Me.Messages.Add(String.Format("Item number {0} added to UpdateItems.xml export", Button.Button.Item.Number))

        End If


      Case ButtonProperties.FunctionTypes.ShowItemCodeNumber
        Cell.CellType = 28

      Case ButtonProperties.FunctionTypes.CashOut
        Cell.CellType = 29

      Case ButtonProperties.FunctionTypes.KeyboardEntry
        Cell.CellType = 30

      Case ButtonProperties.FunctionTypes.NavigationModifier
        Cell.CellType = 32

      Case ButtonProperties.FunctionTypes.LeadThrough
        Cell.CellType = 15

      Case ButtonProperties.FunctionTypes.Clear
        Cell.CellType = 10

      Case ButtonProperties.FunctionTypes.BackSpace
        Cell.CellType = 11

      Case ButtonProperties.FunctionTypes.ServerPerformanceGuideClass4Scripts
        Cell.CellType = 26

      Case ButtonProperties.FunctionTypes.PinPadKeyPlus
        Cell.CellType = 35

    End Select

    SetButton(Button, Cell, Site, Screens)

  End Sub
#End Region
#End Region

#Region " Modifer Function Button Section "
#Region " Set Modifier Function Button "
  ''' <summary>
  ''' Chooses the cell type from the modifier function. Prompt, AutoCondition and AutoAdd first run
  ''' SetModifierButton, which already calls SetButton, and then set their own type (9, 27 or 31).
  ''' SetButton therefore runs again below with the final type. Functions that are not listed leave
  ''' CellType unchanged.
  ''' </summary>
  Private Sub SetModifierFunctionButton(ByVal Button As ScreenButton, ByVal Cell As Cell, ByVal Site As Site, ByVal Screens As Generic.List(Of Screen))
    Select Case Button.ButtonProperties.ModifierFunction
      Case ButtonProperties.ModifierFunctions.MaySelect
        Cell.CellType = 2
      Case ButtonProperties.ModifierFunctions.GeneralModifier
        Cell.CellType = 3
      Case ButtonProperties.ModifierFunctions.Routing
        Cell.CellType = 5
      Case ButtonProperties.ModifierFunctions.SelectOne
        Cell.CellType = 8
      Case ButtonProperties.ModifierFunctions.Prompt
        SetModifierButton(Button, Cell, Site, Screens)
        Cell.CellType = 9
      Case ButtonProperties.ModifierFunctions.AutoCondition
        SetModifierButton(Button, Cell, Site, Screens)
        Cell.CellType = 27
      Case ButtonProperties.ModifierFunctions.AutoAdd
        SetModifierButton(Button, Cell, Site, Screens)
        Cell.CellType = 31
    End Select
    SetButton(Button, Cell, Site, Screens)
  End Sub
#End Region
#End Region

#Region " Coupon Button Section "
#Region " Set Coupon Button "
  ''' <summary>
  ''' Coupon buttons are exported as type 1 cells. SetButton runs first, and the coupon's own values
  ''' then overwrite the price flags, manager, quantity and dates. Each qualifier becomes coupon
  ''' groups: one per screen that holds qualifying buttons, plus one for its categories.
  ''' </summary>
  Private Sub SetCouponButton(ByVal Button As ScreenButton, ByVal Cell As Cell, ByVal Site As Site, ByVal Screens As Generic.List(Of Screen))

    Cell.CellType = 1

    SetButton(Button, Cell, Site, Screens)

    With Cell
      .Coupon = True
      If Button.Button.Coupon IsNot Nothing Then
        .CouponHighestFree = (Button.Button.Coupon.CompOption = Coupon.CouponOptions.Highest)
        .MustDecreasePrice = Button.Button.Coupon.MustDecreasePrice
        .Exclusive = Button.Button.Coupon.OnePerCheck
        .Manager = Button.Button.Properties.RequiresManager
        .Quantity = Button.Button.Coupon.CompQuantity
        .StartDate = Button.Button.Coupon.StartDate
        .EndDate = Button.Button.Coupon.EndDate

      End If
    End With

    If Button.Button.Coupon IsNot Nothing Then
      'Store which categories and items have been dealt with.
      For Each q As CouponQualifier In Button.Button.Coupon.Qualifiers
        ' Qualifiers with no buttons and no categories are skipped.
        If Not (q.Buttons.Count > 0 OrElse q.MajorCategories.Count > 0 OrElse q.MinorCategories.Count > 0) Then
          Continue For
        End If
        Dim screenNumbers As New Generic.List(Of Integer)
        Dim cellNumbers As New Generic.List(Of Integer)
        Dim majorCategoryNumbers As New Generic.List(Of Integer)
        Dim minorCategoryNumbers As New Generic.List(Of Integer)
        For Each lsb As ScreenButton In q.Buttons
          screenNumbers.Add(Concept.Screens.Item(lsb.ScreenID).Number)
          ' Qualifying cells always use the grid formula Row + Column × 11 + 1, ignoring any fixed
          ' button number.
          cellNumbers.Add(lsb.Row + (lsb.Column * 11) + 1)
        Next
        For Each mc As MinorCategory In q.MinorCategories
          ' A minor category also adds its major category, which keeps the two lists paired by
          ' position. Bare major categories are appended afterwards with no matching minor entry.
          majorCategoryNumbers.Add(Site.Concept.MajorCategories.Item(mc.MajorCategoryID).Number)
          minorCategoryNumbers.Add(mc.Number)
        Next
        For Each mj As MajorCategory In q.MajorCategories
          majorCategoryNumbers.Add(mj.Number)
        Next

        ' Groups cells by screen. Screens 4, 4 and 9 with cells 12, 15 and 3 build 4 → "12,15,"
        ' and 9 → "3,"; the trailing comma is cut when Members is set, giving "12,15" and "3".
        Dim dicScreens As New Generic.Dictionary(Of Integer, String)
        Dim i As Integer = 0

        For Each sn As Integer In screenNumbers
          If Not dicScreens.ContainsKey(sn) Then
            dicScreens.Add(sn, "")
          End If

          dicScreens(sn) += CType(cellNumbers(i), String) + ","
          i += 1

        Next

        For Each screenNumber As Integer In dicScreens.Keys
          'Add Screen and cell info for group type 1
          Cell.CouponGroups.Add(New Cell.CouponGroup(q.SequenceNumber))
          With Cell.CouponGroups(Cell.CouponGroups.Count - 1)
            .ScreenNumber = screenNumber
            .Members = dicScreens(screenNumber).Substring(0, (dicScreens(screenNumber).Length) - 1)
          End With
        Next

        'Add major categories and minor categories for group type 1
        If majorCategoryNumbers.Count > 0 Then
          Cell.CouponGroups.Add(New Cell.CouponGroup(q.SequenceNumber))
          With Cell.CouponGroups(Cell.CouponGroups.Count - 1)
            .MajorCategory = FlagsToString(majorCategoryNumbers.ToArray)
            .MinorCategory = FlagsToString(minorCategoryNumbers.ToArray)
          End With
        End If
      Next

      'Add Changes for 1.8 to export coupons correctly and general multipliers
      If Button.Button.Coupon.CouponType = Coupon.CouponTypes.DollarOff AndAlso Button.Button.Coupon.IsOpenDollar Then

        ' For an open-dollar, dollar-off coupon, the cell quantity becomes 0, the coupon item's
        ' level 1 price becomes -1, and the item is queued for UpdateItems.xml.
        Dim targetScreen As Screen = Nothing
        Cell.Quantity = 0

        Button.Button.Item.Prices.Clear(True)
        Button.Button.Item.Prices.Add(New Price(1, New Decimal(-1)))
        Me.m_ItemExports(Site.ID).Add(New PosiMenuItem(Button.Button.Item, Site, True))

        ' A general multiplier button, named GM followed by the coupon name, is appended to the
        ' first modifier screen that has fewer than 55 buttons, numbered one past that screen's
        ' current count. When no such screen exists, an error is logged.
        For Each scr As Screen In Screens
          If scr.ScreenType = Screen.ScreenTypes.Modifier Then
            If scr.MasterScreenButtons.Count < 55 Then
              targetScreen = scr
              Exit For
            End If
          End If
        Next

        If targetScreen IsNot Nothing Then
          'Create a general multiplier button And send it on the modifiers screens with the Coupon's 
          'attributes.
          Dim sampleGeneralButton As New Button(String.Format("GM{0}", Button.Button.Coupon.Name))
          sampleGeneralButton.Item = Button.Button.Coupon.Button.Item
          sampleGeneralButton.ButtonType = ButtonTypes.Modifier_Function
          sampleGeneralButton.Properties.ModifierFunction = ButtonProperties.ModifierFunctions.GeneralModifier
          sampleGeneralButton.Number = targetScreen.MasterScreenButtons.Count + 1

          Dim screenButton As ScreenButton = New ScreenButton(sampleGeneralButton)
          screenButton.Button = sampleGeneralButton
          screenButton.ButtonProperties = sampleGeneralButton.Properties
          targetScreen.MasterScreenButtons.Add(screenButton).Name = sampleGeneralButton.Name
          Me.Messages.Add(String.Format("Created General Modifier For Coupon '{0}'", Button.Button.Coupon.Name))
        Else
          Me.Errors.Add(String.Format("Could not add general multiplier for coupon '{0}'", Button.Button.Coupon.Name))
        End If
      End If
    End If
    ' Free, dollar-off and percent-off coupons export the number of qualifiers as the quantity,
    ' overriding the quantities set above.
    Select Case Button.Button.Coupon.CouponType
      Case Coupon.CouponTypes.Free, Coupon.CouponTypes.DollarOff, Coupon.CouponTypes.PercentOff
        Cell.Quantity = Button.Button.Coupon.Qualifiers.Count
    End Select

  End Sub
#End Region
#End Region

#End Region

#Region " Set Cell "
#Region " Set Menu "
  ''' <summary>
  ''' Maps a concept menu onto an export menu. Alternate, continuation and cost-center links are
  ''' exported by number only when their ID is set. Shift prices and taxes come from the menu's own
  ''' overrides when those are enabled, otherwise from the site's shift and tax tiers.
  ''' </summary>
  Private Sub SetMenu(ByVal UpdateMenu As POSitouch.Menu, ByVal Menu As Menu, ByVal Site As Site)
    With UpdateMenu
      If Menu.AlternateMenuID <> Guid.Empty Then
        .AlternateMenu = Menu.AlternateMenu.Number
      End If
      .CheckPrinter = Menu.CheckPrinter
      If Menu.ContinuedMenuID <> Guid.Empty Then
        .ContinuationMenu = Menu.ContinuedMenu.Number
      End If
      ' The handheld send options map to values 0 through 3; any other option leaves the default
      ' in place.
      Select Case Menu.HandHeldSendOption
        Case Menu.HandHeldSendOptions.IsItemCourse
          .DefaultHHTSendOption = 0
        Case Menu.HandHeldSendOptions.IsNotAction
          .DefaultHHTSendOption = 1
        Case Menu.HandHeldSendOptions.NotPlayWhenSent
          .DefaultHHTSendOption = 2
        Case Menu.HandHeldSendOptions.Ask
          .DefaultHHTSendOption = 3
      End Select
      .FastFoodOrderType = Menu.FastFoodOrderType
      If Menu.FastOrderCostCenterID <> Guid.Empty Then
        .FastOrderCostCenter = Menu.FastOrderCostCenter.Number
      End If
      .HandHeldMenu = Menu.IsHandHeldMenu
      .JumpToScreen1 = Menu.JumpFirstOrderScreen
      .MenuNumber = Menu.Number
      .MenuTitle = Site.Language.GetString(Menu)
      If Menu.MiscTableCostCenterID <> Guid.Empty Then
        .MiscTableCostCenter = Menu.MiscTableCostCenter.Number
      End If
      .MiscTablePrepHeld = Menu.HoldPrepTicketUntilPaid
      .NoAutoComboDetect = Menu.DisableAutoComboDetect
      .NoClubLookup = Menu.DisableClubLookup
      .NoCompareParty = Menu.DisableCompareToNumberInParty
      .NoConditionalRouting = Menu.DisableConditionalRouting
      .NoForcedSeatSelection = Menu.DisableForcedSeatSelection
      .NoModifyFunction = Menu.DisableModifyFunction
      .NoPointsOnCheck = Menu.DisableAssignPointsToCheck
      .NoTent = Menu.DisableTent
      .NoTipLine = Menu.DisableTipLine
      .NoTipPoolContributions = Menu.DisableTipPoolContributions
      .NumberOfCheckCopies = Menu.CheckCopies
      .AutoReprintCopies = Menu.AutoReprintCopies
      .SetRegularTableCostCenterFromMenu = Menu.SetRegularTableCostCenterFromMenu
      If Menu.UseShiftOverrides Then
        .PriceForShifts = FlagsToString(Menu.ShiftOverrides)
      Else
        .PriceForShifts = FlagsToString(Site.ShiftTier.GetPriceLevels.ToArray)
      End If

      .StationNumber = Menu.StationNumber
      .SuperFastOrder = Menu.IsSuperFastOrder
      If Menu.UseTaxOverrides Then
        .TaxesThatApply = FlagsToString(Menu.TaxOverrides)
      Else
        .TaxesThatApply = FlagsToString(Site.TaxTier.GetMenuTax(Menu.ID, 1), _
                                        Site.TaxTier.GetMenuTax(Menu.ID, 2), _
                                        Site.TaxTier.GetMenuTax(Menu.ID, 3), _
                                        Site.TaxTier.GetMenuTax(Menu.ID, 4))
      End If
      .UseAltTipLabel = Menu.UseAlternateTipLabel
      .VDUBannerBackground = Menu.KitchenVideoMenuHeaderBackgroundColor
      .VDUBannerForeground = Menu.KitchenVideoMenuHeaderFontColor

    End With
  End Sub



#End Region

  ''' <summary>
  ''' DataSet export for one site. Tables are read by position: 0 screens, 1 modifier screens, 2
  ''' buttons, 3 options, 4 coupons, 5 menus, 7 updated items and 8 prep changes; table 6 is not
  ''' read. A missing table stays an empty DataTable, so later loops simply see no rows. Any
  ''' exception, including a bad column cast in a menu row, makes the result False.
  ''' </summary>
  Public Overrides Function Export(ByVal site As Site, ByVal ds As System.Data.DataSet, ByVal isGroup As Boolean) As Boolean
    Dim bSuccess As Boolean = False

    'Run through all the resultsets.
    'The last one may be missing so we need to account for that. 
    Dim dtScreen As New DataTable
    Dim dtModifier As New DataTable
    Dim dtButton As New DataTable
    Dim dtOption As New DataTable
    Dim dtCoupon As New DataTable
    Dim dtMenu As New DataTable
    Dim dtUpdateItem As New DataTable
    Dim dtPrepChanges As New DataTable
    Try

      dtScreen = ds.Tables(0)
      If ds.Tables.Count > 1 Then
        dtModifier = ds.Tables(1)
      End If
      If ds.Tables.Count > 2 Then
        dtButton = ds.Tables(2)
      End If
      If ds.Tables.Count > 3 Then
        dtOption = ds.Tables(3)
      End If
      If ds.Tables.Count > 4 Then
        dtCoupon = ds.Tables(4)
      End If
      If ds.Tables.Count > 5 Then
        dtMenu = ds.Tables(5)
      End If
      If ds.Tables.Count > 7 Then
        dtUpdateItem = ds.Tables(7)
      End If
      If ds.Tables.Count > 8 Then
        dtPrepChanges = ds.Tables(8)
      End If

      ' A group result set holds rows for several sites, so the screen, button and menu tables are
      ' narrowed to this site's rows.
      If isGroup Then
        If dtScreen IsNot Nothing Then
          dtScreen.DefaultView.RowFilter = "SiteId in (Convert('" & site.ID.ToString & "','System.Guid'))"
          dtScreen = dtScreen.DefaultView.ToTable()
        End If
        If dtButton IsNot Nothing Then
          dtButton.DefaultView.RowFilter = "SiteId in (Convert('" & site.ID.ToString & "','System.Guid'))"
          dtButton = dtButton.DefaultView.ToTable()
        End If
        If dtMenu IsNot Nothing Then
          dtMenu.DefaultView.RowFilter = "SiteId in (Convert('" & site.ID.ToString & "','System.Guid'))"
          dtMenu = dtMenu.DefaultView.ToTable()
        End If
      End If


      ' The screen numbers of the updated-item rows become the DeleteScreens list, so rows for
      ' screens 3 and 8 give "3,8". The list is assigned after ExportProcess, which replaces the
      ' site's ScreensXML.
      Dim sbScreen As New System.Text.StringBuilder
      If dtUpdateItem IsNot Nothing Then
        For Each SDR As DataRow In dtUpdateItem.Rows
          sbScreen.Append(SDR("ScreenNumber").ToString)
          sbScreen.Append(",")
        Next
      End If
      ' Both variables start as tables and are only ever replaced by tables from the set, so
      ' neither is Nothing here. The eight-argument overload runs, with dtPrepChanges as its final
      ' table.
      If dtCoupon Is Nothing Then
        If dtPrepChanges Is Nothing Then
          bSuccess = Me.ExportProcess(site, dtScreen, dtModifier, dtButton, dtOption, dtMenu)
        Else
          bSuccess = Me.ExportProcess(site, dtScreen, dtModifier, dtButton, dtOption, dtMenu, dtPrepChanges)
        End If
      Else
        bSuccess = Me.ExportProcess(site, dtScreen, dtModifier, dtButton, dtOption, dtCoupon, dtMenu, dtPrepChanges)
      End If
      If sbScreen.Length > 0 Then
        m_SiteExports(site.ID).DeleteScreens = sbScreen.ToString.Remove(sbScreen.Length - 1, 1)
      End If
    Catch
      bSuccess = False
    End Try

    ' Clearing the list here limits the duplicate check for function-button items to a single
    ' site's export.
    SpecialFuntionsList.Clear()
    Return bSuccess
  End Function


  ''' <summary>
  ''' Resets the site's containers, then adds order screens from the screen table and the
  ''' modifier-screen table, each with its buttons, options and coupons. It then adds one export
  ''' menu per menu row.
  ''' </summary>
  Private Function ExportProcess(ByVal site As Site, ByVal dtScreen As DataTable, ByVal dtModifier As DataTable, ByVal dtButton As DataTable, ByVal dtOption As DataTable, ByVal dtCoupon As DataTable, ByVal dtMenu As DataTable, ByVal dtUpdatedItem As DataTable) As Boolean
    Dim success As Boolean = MyBase.Export(site)

    If Not m_SiteExports.ContainsKey(site.ID) Then
      m_SiteExports.Add(site.ID, New ScreensXML)
    Else
      m_SiteExports(site.ID) = New ScreensXML
    End If
    If Not m_ItemExports.ContainsKey(site.ID) Then
      m_ItemExports.Add(site.ID, New PosiMenuItemList)
    Else
      m_ItemExports(site.ID) = New PosiMenuItemList
    End If

#Region " Sites"
    Dim sXML As ScreensXML = m_SiteExports(site.ID)

#Region " Menu And Scren Settings"
    Dim bHaveScreens As Boolean = False
    If dtScreen IsNot Nothing Then
      SetScreen(site, m_SiteExports(site.ID), dtScreen, dtButton, dtOption, dtCoupon, dtUpdatedItem)
    End If
    If dtModifier IsNot Nothing Then
      SetScreen(site, m_SiteExports(site.ID), dtModifier, dtButton, dtOption, dtCoupon, dtUpdatedItem)
    End If
    If dtMenu IsNot Nothing Then
      For Each dr As DataRow In dtMenu.Rows
        With m_SiteExports(site.ID)
          Dim nmnu As POSitouch.Menu = .UpdateMenus.Add(New POSitouch.Menu(CType(dr("MenuNumber"), Integer), CType(dr("MenuTitle"), String)))
          ' Menu titles use the site's translation of the Name for the MenuId, falling back to the
          ' row's title.
          nmnu.MenuTitle = site.Language.GetString(dr("MenuId"), "Name", CType(dr("MenuTitle"), String))
          SetMenu(nmnu, dr)
        End With
      Next
    End If
    sXML = Nothing

#End Region

#End Region
    Return success
  End Function


  ''' <summary>
  ''' Same steps as the overload above, without coupon handling.
  ''' </summary>
  Private Function ExportProcess(ByVal site As Site, ByVal dtScreen As DataTable, ByVal dtModifier As DataTable, ByVal dtButton As DataTable, ByVal dtOption As DataTable, ByVal dtMenu As DataTable, ByVal dtUpdatedItem As DataTable) As Boolean
    Dim success As Boolean = MyBase.Export(site)

    If Not m_SiteExports.ContainsKey(site.ID) Then
      m_SiteExports.Add(site.ID, New ScreensXML)
    Else
      m_SiteExports(site.ID) = New ScreensXML
    End If
    If Not m_ItemExports.ContainsKey(site.ID) Then
      m_ItemExports.Add(site.ID, New PosiMenuItemList)
    Else
      m_ItemExports(site.ID) = New PosiMenuItemList
    End If

#Region " Sites"
    Dim sXML As ScreensXML = m_SiteExports(site.ID)

#Region " Menu And Scren Settings"
    Dim bHaveScreens As Boolean = False
    If dtScreen IsNot Nothing Then
      SetScreen(site, m_SiteExports(site.ID), dtScreen, dtButton, dtOption, dtUpdatedItem)
    End If
    If dtModifier IsNot Nothing Then
      SetScreen(site, m_SiteExports(site.ID), dtModifier, dtButton, dtOption, dtUpdatedItem)
    End If
    If dtMenu IsNot Nothing Then
      For Each dr As DataRow In dtMenu.Rows
        With m_SiteExports(site.ID)
          Dim nmnu As POSitouch.Menu = .UpdateMenus.Add(New POSitouch.Menu(CType(dr("MenuNumber"), Integer), CType(dr("MenuTitle"), String)))
          nmnu.MenuTitle = site.Language.GetString(dr("MenuId"), "Name", CType(dr("MenuTitle"), String))
          SetMenu(nmnu, dr)
        End With
      Next
    End If
    sXML = Nothing
#End Region

#End Region
    Return success
  End Function


  ''' <summary>
  ''' Same steps again, without coupons and without updated items.
  ''' </summary>
  Private Function ExportProcess(ByVal site As Site, ByVal dtScreen As DataTable, ByVal dtModifier As DataTable, ByVal dtButton As DataTable, ByVal dtOption As DataTable, ByVal dtMenu As DataTable) As Boolean
    Dim success As Boolean = MyBase.Export(site)

    If Not m_SiteExports.ContainsKey(site.ID) Then
      m_SiteExports.Add(site.ID, New ScreensXML)
    Else
      m_SiteExports(site.ID) = New ScreensXML
    End If
    If Not m_ItemExports.ContainsKey(site.ID) Then
      m_ItemExports.Add(site.ID, New PosiMenuItemList)
    Else
      m_ItemExports(site.ID) = New PosiMenuItemList
    End If

#Region " Sites"
    Dim sXML As ScreensXML = m_SiteExports(site.ID)

#Region " Menu And Scren Settings"
    Dim bHaveScreens As Boolean = False
    If dtScreen IsNot Nothing Then
      SetScreen(site, m_SiteExports(site.ID), dtScreen, dtButton, dtOption)
    End If
    If dtModifier IsNot Nothing Then
      SetScreen(site, m_SiteExports(site.ID), dtModifier, dtButton, dtOption)

    End If
    If dtMenu IsNot Nothing Then
      For Each dr As DataRow In dtMenu.Rows
        With m_SiteExports(site.ID)
          Dim nmnu As POSitouch.Menu = .UpdateMenus.Add(New POSitouch.Menu(CType(dr("MenuNumber"), Integer), CType(dr("MenuTitle"), String)))
          nmnu.MenuTitle = site.Language.GetString(dr("MenuId"), "Name", CType(dr("MenuTitle"), String))
          SetMenu(nmnu, dr)
        End With
      Next
    End If
    sXML = Nothing
#End Region

#End Region
    Return success
  End Function

#End Region

#Region " Set Screen "
  ''' <summary>
  ''' Adds one OrderScreen per row, together with its cells. Buttons are selected by ExportScreenId,
  ''' and each button's option and coupon rows by ButtonId and CouponId, through the tables'
  ''' DefaultView filters, which stay set after this method returns. A failing screen is logged by
  ''' title and skipped, and any cells already added to it remain.
  ''' </summary>
  Private Sub SetScreen(ByVal site As Site, ByVal siteExports As ScreensXML, ByVal dtScreen As DataTable, ByVal dtButton As DataTable, ByVal dtOption As DataTable, ByVal dtCoupon As DataTable, ByVal dtUpdatedItem As DataTable)
    Dim dtOptionFiltered As DataTable = New DataTable, dtCouponFiltered As DataTable = New DataTable
    For Each dr As DataRow In dtScreen.Rows
      Try
        With siteExports.NewScreens.Add(New OrderScreen(dr("Title").ToString))
          ' An empty ScreenId becomes Guid.Empty, and a screen number that cannot be parsed leaves
          ' 0.
          If dr("ScreenId").ToString.Length > 0 Then
            .ScreenId = dr("ScreenId")
          Else
            .ScreenId = Guid.Empty
          End If
          .NumberOfColumns = CInt(dr("NumberOfColumns"))
          .ShowQuantityButtons = dr("ShowQuantityButtons")
          Integer.TryParse(dr("ScreenNumber").ToString, .ScreenNumber)
          .Title = site.Language.GetString(.ScreenId, "Name", CType(dr("Title"), String))

          'Filter the buttons on the screen id
          dtButton.DefaultView.RowFilter = "ExportScreenId = '" & dr("ExportScreenId").ToString & "' "
          For Each drButton As DataRow In dtButton.DefaultView.ToTable.Rows
            .Cells.Add(New Cell(CInt(drButton("CellNumber")), CType(drButton("CellName"), String)))

            Dim singleCell As Cell = .Cells(.Cells.Count - 1)
            singleCell.CellName = site.Language.GetString(drButton("ButtonId"), "Name", CType(drButton("CellName"), String))
            ' An empty ButtonId, or a filter that throws, gives the button no option rows. When
            ' dtOption is Nothing, the filtered table stays the empty one created above.
            If dtOption IsNot Nothing Then
              'Filter DataTable For ButtonId
              Try
                If drButton("ButtonId").ToString.Length <> 0 Then
                  dtOption.DefaultView.RowFilter = "ButtonId in (Convert('" & drButton("ButtonId").ToString & "','System.Guid'))"
                  dtOptionFiltered = dtOption.DefaultView.ToTable
                Else
                  dtOptionFiltered = Nothing
                End If
              Catch
                dtOptionFiltered = Nothing
              End Try

            End If

            ' Coupon rows are filtered by the button's CouponId in the same way; an empty ID or a
            ' failed filter passes Nothing on.
            If dtCoupon IsNot Nothing Then
              Try
                If drButton("CouponId").ToString.Length <> 0 Then
                  dtCoupon.DefaultView.RowFilter = "CouponId in (Convert('" & drButton("CouponId").ToString & "','System.Guid'))"
                  dtCouponFiltered = dtCoupon.DefaultView.ToTable
                Else
                  dtCouponFiltered = Nothing
                End If
              Catch
                dtCouponFiltered = Nothing
              End Try

            End If
            SetButton(site, singleCell, drButton, dtOptionFiltered, dtCouponFiltered, dtUpdatedItem)

          Next
        End With

      Catch ex As Exception
        Errors.Add(String.Format("Error Adding Screen '{0}' to Export - {1}", dr("Title"), ex.Message))
      End Try
    Next
  End Sub
  ''' <summary>
  ''' Stricter variant: ScreenId and ScreenNumber are cast directly, so a null or empty value
  ''' throws, and that screen is logged and skipped.
  ''' </summary>
  Private Sub SetScreen(ByVal site As Site, ByVal siteExports As ScreensXML, ByVal dtScreen As DataTable, ByVal dtButton As DataTable, ByVal dtOption As DataTable, ByVal dtUpdatedItem As DataTable)
    Dim dtOptionFiltered As DataTable = New DataTable

    For Each dr As DataRow In dtScreen.Rows
      Try
        With siteExports.NewScreens.Add(New OrderScreen(CType(dr("Title"), String)))
          .ScreenId = dr("ScreenId")
          .NumberOfColumns = CInt(dr("NumberOfColumns"))
          .ShowQuantityButtons = dr("ShowQuantityButtons")
          .ScreenNumber = CInt(dr("ScreenNumber"))
          .Title = site.Language.GetString(.ScreenId, "Name", CType(dr("Title"), String))

          'Filter the buttons on the screen id
          dtButton.DefaultView.RowFilter = "ExportScreenId = '" & dr("ExportScreenId").ToString & "' "
          For Each drButton As DataRow In dtButton.DefaultView.ToTable.Rows
            .Cells.Add(New Cell(CInt(drButton("CellNumber")), CType(drButton("CellName"), String)))

            Dim singleCell As Cell = .Cells(.Cells.Count - 1)
            singleCell.CellName = site.Language.GetString(drButton("ButtonId"), "Name", CType(drButton("CellName"), String))

            If dtOption IsNot Nothing Then
              'Filter DataTable For ButtonId
              Try
                If drButton("ButtonId").ToString.Length <> 0 Then
                  dtOption.DefaultView.RowFilter = "ButtonId in (Convert('" & drButton("ButtonId").ToString & "','System.Guid'))"
                  dtOptionFiltered = dtOption.DefaultView.ToTable
                Else
                  dtOptionFiltered = Nothing
                End If
              Catch
                dtOptionFiltered = Nothing
              End Try

            End If
            SetButton(site, singleCell, drButton, dtOptionFiltered, dtUpdatedItem)

          Next
        End With

      Catch ex As Exception
        Errors.Add(String.Format("Error Adding Screen '{0}' to Export - {1}", dr("Title"), ex.Message))
      End Try

    Next

  End Sub

  ''' <summary>
  ''' Same as the six-argument variant, without item updates.
  ''' </summary>
  Private Sub SetScreen(ByVal site As Site, ByVal siteExports As ScreensXML, ByVal dtScreen As DataTable, ByVal dtButton As DataTable, ByVal dtOption As DataTable)
    Dim dtOptionFiltered As DataTable = New DataTable
    For Each dr As DataRow In dtScreen.Rows
      Try
        With siteExports.NewScreens.Add(New OrderScreen(CType(dr("Title"), String)))
          .ScreenId = dr("ScreenId")
          .NumberOfColumns = CInt(dr("NumberOfColumns"))
          .ShowQuantityButtons = dr("ShowQuantityButtons")
          .ScreenNumber = CInt(dr("ScreenNumber"))
          .Title = site.Language.GetString(.ScreenId, "Name", CType(dr("Title"), String))

          'Filter the buttons on the screen id
          dtButton.DefaultView.RowFilter = "ExportScreenId = '" & dr("ExportScreenId").ToString & "' "
          For Each drButton As DataRow In dtButton.DefaultView.ToTable.Rows
            .Cells.Add(New Cell(CInt(drButton("CellNumber")), CType(drButton("CellName"), String)))

            Dim singleCell As Cell = .Cells(.Cells.Count - 1)
            singleCell.CellName = site.Language.GetString(drButton("ButtonId"), "Name", CType(drButton("CellName"), String))

            If dtOption IsNot Nothing Then
              'Filter DataTable For ButtonId
              Try
                If drButton("ButtonId").ToString.Length <> 0 Then
                  dtOption.DefaultView.RowFilter = "ButtonId in (Convert('" & drButton("ButtonId").ToString & "','System.Guid'))"
                  dtOptionFiltered = dtOption.DefaultView.ToTable
                Else
                  dtOptionFiltered = Nothing
                End If
              Catch
                dtOptionFiltered = Nothing
              End Try

            End If
            SetButton(site, singleCell, drButton, dtOptionFiltered)

          Next
        End With

      Catch ex As Exception
        Errors.Add(String.Format("Error Adding Screen '{0}' to Export - {1}", dr("Title"), ex.Message))
      End Try

    Next
  End Sub
#End Region

#Region " Set Button "
  ''' <summary>
  ''' Fills a cell from a prepared button row, then adds item updates, coupon groups and option
  ''' groups from the filtered tables.
  ''' </summary>
  Private Sub SetButton(ByVal site As Site, ByVal cell As Cell, ByVal dr As DataRow, ByVal dtOption As DataTable, ByVal dtCoupon As DataTable, ByVal dtUpdatedItem As DataTable)
    ButtonMapping(cell, dr)


    With cell
      ' A type 24 cell queues its non-coupon update row only once per button ID across the export,
      ' which SpecialFuntionsList tracks.
      If .CellType = 24 Then
        'If a function button then need to add the item maintenance items to be sent
        'But only send them once.
        If dtUpdatedItem IsNot Nothing Then
          For Each sdr As DataRow In dtUpdatedItem.Rows
            If Not sdr.Item("IsCoupon") Then
              If sdr.Item("ButtonId") = dr.Item("ButtonId") Then
                If Not SpecialFuntionsList.Contains(CType(sdr.Item("ButtonId"), Guid)) Then
                  SpecialFuntionsList.Add(CType(sdr.Item("ButtonId"), Guid))
                  m_ItemExports(site.ID).Add(New PosiMenuItem(sdr, site, True))
                  Exit For
                End If
              End If
            End If
          Next
        End If
      End If


      If dtCoupon IsNot Nothing Then
        Dim listOfScreenTier As List(Of Guid)
        listOfScreenTier = site.ScreenTiers.Select(Function(st) st.Value.ID).ToList
        Dim SequenceNumber As Integer = 0
        ' Coupon rows for this site that have no major category but do have members become
        ' screen/member groups and mark the cell as a coupon. Category rows are taken whatever
        ' their SiteId, and one is added only when no existing group has the same major, minor and
        ' type. The type letter is Chr(64 + type), so type 1 gives "A".
        For Each drCoupon As DataRow In dtCoupon.Rows
          Dim CouponGroup As List(Of Cell.CouponGroup) = .CouponGroups

          If Not IsDBNull(drCoupon("SiteId")) AndAlso site.ID = CType(drCoupon("SiteId"), Guid) Then
            If IsDBNull(drCoupon("MajorCategory")) Or drCoupon("MajorCategory").ToString = "" Then
              If (Not IsDBNull(drCoupon("Members"))) And (drCoupon("Members").ToString <> "") Then

                CouponGroup.Add(New Cell.CouponGroup(CType(drCoupon("Type"), Integer)))
                CouponGroup.Last.ScreenNumber = drCoupon("ScreenNumber")
                CouponGroup.Last.Members = drCoupon("Members")
                cell.Coupon = "Y"
              End If
            End If
          End If
          CouponGroup = Nothing
          If Not IsDBNull(drCoupon("MajorCategory")) AndAlso drCoupon("MajorCategory") <> "" Then
            Dim tmpMajorCategory As String = drCoupon("MajorCategory").ToString
            Dim tmpMinorCategory As String = drCoupon("MinorCategory").ToString
            Dim tmpCouponType As String = Chr(64 + drCoupon("Type").ToString)

            Dim selectedCategoryGroup As List(Of Cell.CouponGroup) = (From tmpCouponGroup As Cell.CouponGroup In cell.CouponGroups _
                                         Where tmpCouponGroup.MajorCategory = tmpMajorCategory _
                                         And tmpCouponGroup.MinorCategory = tmpMinorCategory _
                                         And tmpCouponGroup.Type = tmpCouponType _
                                         Select tmpCouponGroup).ToList()

            If Not selectedCategoryGroup Is Nothing And Not selectedCategoryGroup.Any() Then
              Dim tmpCouponGroup As New Cell.CouponGroup(CType(drCoupon("Type"), Integer))
              With tmpCouponGroup
                .CouponId = drCoupon("CouponId")
                .MajorCategory = drCoupon("MajorCategory")
                .MinorCategory = drCoupon("MinorCategory")
                .Members = drCoupon("Members")
              End With
              cell.CouponGroups.Add(tmpCouponGroup)
            End If

          End If
        Next

        ' A cell left with no coupon groups is exported with Coupon "N", whatever the button row
        ' said.
        If cell.CouponGroups.Count = 0 Then
          cell.Coupon = "N"
        End If

        ' A coupon cell takes the first updated-item row that carries its CouponId. Unlike
        ' function items, there is no once-only check here.
        If dtUpdatedItem IsNot Nothing Then
          For Each sdr As DataRow In dtUpdatedItem.Rows
            If sdr.Item("IsCoupon") Then
              If sdr.Item("CouponId") = dr.Item("CouponId") Then
                m_ItemExports(site.ID).Add(New PosiMenuItem(sdr, site, True))
                Exit For
              End If
            End If
          Next
        End If
      End If
      'Modifier
      If dtOption IsNot Nothing Then
        ' Missing or unparsable values become Guid.Empty or 0 instead of failing the button.
        For Each drOption As DataRow In dtOption.Rows
          Dim tempOption As Guid = Guid.Empty
          If Not IsDBNull(drOption("ButtonModifierId")) Then
            tempOption = drOption("ButtonModifierId")
          End If
          Dim tempType As Integer = 0
          Integer.TryParse(drOption("Type").ToString, tempType)

          Dim tempScreenNumber As Integer = 0
          Integer.TryParse(drOption("ScreenNumber").ToString, tempScreenNumber)
          Dim tempSequenceNumber As Integer = 0
          Integer.TryParse(drOption("ButtonModifierSequenceNumber").ToString, tempSequenceNumber)


          .OptionGroups.Add(New Cell.OptionGroup(tempOption, tempType, tempScreenNumber, CType(drOption("Cells"), String), tempSequenceNumber))
        Next
      End If

    End With
  End Sub

  ''' <summary>
  ''' Same as the overload above, without coupons. Option values are cast directly here, so a null
  ''' value throws and ends the screen through SetScreen's handler.
  ''' </summary>
  Private Sub SetButton(ByVal site As Site, ByVal cell As Cell, ByVal dr As DataRow, ByVal dtOption As DataTable, ByVal dtUpdatedItem As DataTable)
    ButtonMapping(cell, dr)


    With cell
      If .CellType = 24 Then
        'If a function button then need to add the item maintenance items to be sent
        'But only send them once.
        If dtUpdatedItem IsNot Nothing Then
          For Each sdr As DataRow In dtUpdatedItem.Rows
            If Not sdr.Item("IsCoupon") Then
              If sdr.Item("ButtonId") = dr.Item("ButtonId") Then
                If Not SpecialFuntionsList.Contains(CType(sdr.Item("ButtonId"), Guid)) Then
                  SpecialFuntionsList.Add(CType(sdr.Item("ButtonId"), Guid))
                  m_ItemExports(site.ID).Add(New PosiMenuItem(sdr, site, True))
                  Exit For
                End If
              End If
            End If
          Next
        End If
      End If

      If dtOption IsNot Nothing Then
        For Each drOption As DataRow In dtOption.Rows
          .OptionGroups.Add(New Cell.OptionGroup(CType(drOption("ButtonModifierId"), Guid), CInt(drOption("Type")), CInt(drOption("ScreenNumber")), CType(drOption("Cells"), String), CInt(drOption("ButtonModifierSequenceNumber"))))
        Next
      End If

    End With
  End Sub


  ''' <summary>
  ''' Applies only the shared mapping and the option groups.
  ''' </summary>
  Private Sub SetButton(ByVal site As Site, ByVal cell As Cell, ByVal dr As DataRow, ByVal dtOption As DataTable)
    ButtonMapping(cell, dr)


    With cell

      If dtOption IsNot Nothing Then
        For Each drOption As DataRow In dtOption.Rows
          .OptionGroups.Add(New Cell.OptionGroup(CType(drOption("ButtonModifierId"), Guid), CInt(drOption("Type")), CInt(drOption("ScreenNumber")), CType(drOption("Cells"), String), CInt(drOption("ButtonModifierSequenceNumber"))))
        Next
      End If

    End With
  End Sub

#End Region

#Region " Set Menu "
  ''' <summary>
  ''' Copies a prepared menu row field by field. Every column must be present and convertible, or
  ''' the cast throws.
  ''' </summary>
  Private Sub SetMenu(ByVal UpdateMenu As POSitouch.Menu, ByVal drMenu As DataRow)
    With UpdateMenu
      .MenuId = drMenu("MenuId")
      .AlternateMenu = CType(drMenu("AlternateMenu"), Integer)
      .CheckPrinter = CType(drMenu("CheckPrinter"), Integer)
      .ContinuationMenu = CType(drMenu("ContinuationMenu"), Integer)
      .DefaultHHTSendOption = CType(drMenu("DefaultHHTSendOption"), Integer)
      .FastFoodOrderType = CType(drMenu("FastFoodOrderType"), Integer)
      .FastOrderCostCenter = CType(drMenu("FastOrderCostCenter"), Integer)
      .HandHeldMenu = CType(drMenu("HandHeldMenu"), String)
      .JumpToScreen1 = CType(drMenu("JumpToScreen1"), String)
      .MenuNumber = CInt(drMenu("MenuNumber"))
      .TaxCode = CType(drMenu("TaxCode"), Integer)
      .MiscTableCostCenter = CType(drMenu("MiscTableCostCenter"), Integer)
      .MiscTablePrepHeld = CType(drMenu("MiscTablePrepHeld"), String)
      .NoAutoComboDetect = CType(drMenu("NoAutoComboDetect"), String)
      .NoClubLookup = CType(drMenu("NoClubLookup"), String)
      .NoCompareParty = CType(drMenu("NoCompareParty"), String)
      .NoConditionalRouting = CType(drMenu("NoConditionalRouting"), String)
      .NoForcedSeatSelection = CType(drMenu("NoForcedSeatSelection"), String)
      .NoModifyFunction = CType(drMenu("NoModifyFunction"), String)
      .NoPointsOnCheck = CType(drMenu("NoPointsOnCheck"), String)
      .NoTent = CType(drMenu("NoTent"), String)
      .NoTipLine = CType(drMenu("NoTipLine"), String)
      .NoTipPoolContributions = CType(drMenu("NoTipPoolContributions"), String)
      .NumberOfCheckCopies = CType(drMenu("NumberOfCheckCopies"), Integer)
      .AutoReprintCopies = CType(drMenu("AutoReprintCopies"), Integer)
      .PriceForShifts = CType(drMenu("PriceForShifts"), String)
      .StationNumber = CType(drMenu("StationNumber"), Integer)
      .SuperFastOrder = CType(drMenu("SuperFastOrder"), String)
      .TaxesThatApply = CType(drMenu("TaxesThatApply"), String)
      .UseAltTipLabel = CType(drMenu("UseAltTipLabel"), String)
      .VDUBannerBackground = CType(drMenu("VDUBannerBackground"), Integer)
      .VDUBannerForeground = CType(drMenu("VDUBannerForeground"), Integer)
      ' OrderScreens has its first character removed through getstring.
      .OrderScreen = getstring(drMenu("OrderScreens").ToString)
      .SetRegularTableCostCenterFromMenu = CType(drMenu("SetRegularTableCostCenterFromMenu"), String)
      .RegularTableCostCenter = CType(drMenu("RegularTableCostCenter"), Integer)
    End With
  End Sub
  ''' <summary>
  ''' Drops the first character, so ",3,5" gives "3,5"; a value of one character or less gives "".
  ''' </summary>
  Private Function getstring(ByVal orderScreen As String) As String
    If orderScreen.Length > 1 Then
      Return orderScreen.Substring(1, orderScreen.Length - 1)
    Else
      Return ""
    End If
  End Function
#End Region

#Region " Button Mapping "
  ''' <summary>
  ''' Copies the shared cell fields from a button row for all three DataSet paths.
  ''' </summary>
  Private Sub ButtonMapping(ByVal cell As Cell, ByVal dr As DataRow)
    'set value regardless of the type of the export.
    With cell
      .ButtonId = dr("ButtonId")
      .CellType = CInt(dr("CellType"))
      .BitMapNumber = CInt(dr("BitMapNumber"))
      .Cell4IsAnOptionSet = CType(dr("Cell4IsAnOptionSet"), String)
      .Cell5Cell4CanBeSet = CType(dr("Cell5Cell4CanBeSet"), String)


      .MustDecreasePrice = CType(dr("MustDecreasePrice"), String)

      .CellSize = CInt(dr("CellSize"))
      .CellColor = CInt(dr("CellColor"))

      .Coupon = CType(dr("Coupon"), String)

      ' When MixModGroups is "Y", CouponHighestFree receives that "Y" instead of its own column.
      If dr("MixModGroups") = "Y" Then
        .CouponHighestFree = CType(dr("MixModGroups"), String)
      Else
        .CouponHighestFree = CType(dr("CouponHighestFree"), String)
      End If


      .CoversFromAmount = CType(dr("CoversFromAmount"), String)

      .Customers = CInt(dr("Customers"))
      .EliminateFromGratuity = CType(dr("EliminateFromGratuity"), String)

      .EliminateFromServiceCharge = CType(dr("EliminateFromServiceCharge"), String)

      .ExcludeFromCheck = CType(dr("ExcludeFromCheck"), String)

      .ExcludeFromCouponValue = CType(dr("ExcludeFromCouponValue"), String)

      .Exclusive = CType(dr("Exclusive"), String)

      .InventoryNumber = CType(dr("InventoryNumber"), Integer)

      .MajorCategory = CType(dr("MajorCategory"), Integer)
      .Manager = CType(dr("Manager"), String)
      .MinorCategory = CType(dr("MinorCategory"), Integer)
      .Modify = CType(dr("Modify"), String)
      .ModifyMays = CType(dr("ModifyMays"), String)
      .MustAskSeatNumber = CType(dr("MustAskSeatNumber"), String)
      .PreOption = CType(dr("PreOption"), String)
      .PrepCategory = CType(dr("PrepCategory"), Integer)
      .PrepSequence = CType(dr("PrepSequence"), Integer)
      .OptionRouting = CType(dr("OptionRouting"), Integer)
      .Price10IsPriceTableNumber = CType(dr("Price10IsPriceTableNumber"), String)
      .Prices = CType(dr("Prices"), String)

      .PrintScaleLabel = CType(dr("PrintScaleLabel"), String)

      ' With ExportCoversPre64x set, the quantity is multiplied by ten and converted to an
      ' integer, so 1.5 becomes 15.
      If Concept.ExportCoversPre64x Then
        .Quantity = CInt(dr("Quantity") * 10)
      Else
        .Quantity = CType(dr("Quantity"), Decimal)
      End If

      .Reorder = CType(dr("Reorder"), String)
      .SpecialTaxes = CType(dr("SpecialTaxes"), String)

      .MainItem = CType(dr("MainItem"), String)
      .CheckFileOnly = CType(dr("CheckFileOnly"), String)
      .CompDiscount = CType(dr("CompDiscount"), String)
      .ShowMemo = CType(dr("ShowMemo"), Boolean)
      .EliminateFromServiceCharge2 = CType(dr("EliminateFromServiceCharge2"), String)
      .MustRepeat = CType(dr("MustRepeat"), String)
      .ReportingDiscount = CType(dr("ReportingDiscount"), Integer)
    End With
  End Sub

#End Region

  ''' <summary>
  ''' Clears the per-site results and file lists before the base class disposes. The flag set at the
  ''' end keeps a second call from repeating this work.
  ''' </summary>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
        If m_SiteItemExportFiles IsNot Nothing Then
          m_SiteItemExportFiles.Clear()
        End If
        If m_SiteScreenExportFiles IsNot Nothing Then
          m_SiteScreenExportFiles.Clear()
        End If
        If m_SpecialFunctionList IsNot Nothing Then
          m_SpecialFunctionList.Clear()
        End If
        If m_SiteExports IsNot Nothing Then
          m_SiteExports.Clear()
        End If
        If m_ItemExports IsNot Nothing Then
          m_ItemExports.Clear()
        End If
        MyBase.Dispose(disposing)
      End If

    End If
    Me.disposedValue = True
  End Sub

  ''' <summary>
  ''' Set by Dispose.
  ''' </summary>
  Private disposedValue As Boolean = False        ' To detect redundant calls


End Class
