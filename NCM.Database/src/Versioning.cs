/*
 * Builds or upgrades the database by calling the Common script runners in a fixed order. It
 * validates the server, creates the database, runs maintenance scripts, applies tables, then
 * user-defined functions, then stored procedures, and runs maintenance once more. Each step names
 * its scripts explicitly, and the base class derives each resource key from the name. Results are
 * combined with the non-short-circuit &= operator, so every script is still attempted after an
 * earlier one fails, and the overall flag only records that something went wrong. Each script
 * commits or rolls back on its own, so a run that fails partway leaves the earlier scripts
 * applied.
 */
namespace NCM.Database
{
    using log4net;

    using NCM.Database.Properties;
    
    internal class Versioning : Common
    {
        #region Properties (1)

        /// <summary>
        /// The caller sets this before Version_Database. It is copied into the shared static
        /// connection string only after the server accepts it.
        /// </summary>
        public string ConnectionString { get; set; }

        #endregion Properties

        #region Methods (6)

        // Public Methods (1) 

        public bool Version_Database()
        {
            // Starts true, and each &= keeps it true only while every counted step succeeds.
            bool success = true;
            try
            {
                _logger.Info("Versioning NCM Database.");

                // Validation connects to master, so a wrong server or bad credentials stop the run
                // before any script executes, and false is returned.
                success = ValidateConnectionString(ConnectionString);
                if (success)
                {
                    // Every later script method reads the static field rather than this property,
                    // so this assignment must come before them.
                    _ConnectionString = ConnectionString;
                    // Create_Database runs batch by batch without a transaction. Even if it
                    // reports failure, the remaining steps still run.
                    success &= Create_Database();
                    // The return value of Maintenance is discarded at both calls. A failing
                    // maintenance script is logged but never makes the result false or the exit
                    // code -1.
                    Maintenance();
                    // Tables come before functions and procedures, so those scripts run against
                    // table definitions that are already committed.
                    success &= Version_Tables();
                    success &= Version_UserDefinedFunctions();
                    success &= Version_StoredProcedures();
                    // Runs the same eight maintenance scripts again, now that tables, functions
                    // and procedures are all in place.
                    Maintenance();

                    _logger.Info("Versioning NCM Database Complete.");
                }

            }
            catch (System.Exception ex)
            {
                // Any exception that reaches this point is logged and reported as failure.
                _logger.Error(ex);
                success = false;
            }
            return success;
        }



        // Private Methods (5) 

        private bool Create_Database()
        {
            bool success = true;
            try
            {
                // The key "Create_Database" is used as written, and its "<DatabaseName>" tokens
                // are filled from the connection string.
                success &= Create_Database("Create_Database");
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
                success = false;
            }
            return success;
        }

        /// <summary>
        /// Each table script runs in its own transaction, in the order listed. When a script runs,
        /// only the entries above it and the earlier steps have been applied.
        /// </summary>
        private bool Version_Tables()
        {
            bool success = true;
            try
            {
                // Example: this name loads resource "dbo_DIFS_Commands_Table" and is logged as
                // "DIFS.Commands".
                success &= Version_Table("dbo.DIFS.Commands.Table");
                // A failure in any entry leaves success false, but the following entries still run
                // because &= evaluates its right side every time.
                success &= Version_Table("dbo.DIFS.Jobs.Table");
                success &= Version_Table("dbo.DIFS.Tasks.Table");
                success &= Version_Table("dbo.MELVAVEL.Applications.Table");
                success &= Version_Table("dbo.MELVAVEL.Concepts.Table");
                // Only the literal ".Table" text is removed for logging, so this entry is logged
                // as "MELVAVEL.Concepts.Maintenance" and loads
                // "dbo_MELVAVEL_Concepts_Maintenance_Table".
                success &= Version_Table("dbo.MELVAVEL.Concepts.Maintenance.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.Cell.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.ChangeTracking.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.CouponGroup.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.ItemUpdate.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.TaxRate.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.Menu.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.MenuItem.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.OptionGroup.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.OrderScreen.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.Button.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.Button.CouponGroup.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.Button.OptionGroup.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.Deployment.CouponGroups.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.Item.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.ModifierGroup.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.ModifierGroupButton.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.ModifierGroups.Buttons.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.OptionGroup.Cell.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.OptionGroup.Cell.Detail.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.Screen.Table");
                success &= Version_Table("dbo.MELVAVEL.Export.Sequence.Table");
                success &= Version_Table("dbo.MELVAVEL.GlobalItemNumberConcepts.Table");
                success &= Version_Table("dbo.MELVAVEL.Globals.Items.Table");
                success &= Version_Table("dbo.MELVAVEL.Item.Price.ChangeReason.Table");
                success &= Version_Table("dbo.MELVAVEL.Items.Prices.ChangeTracking.Table");
                success &= Version_Table("dbo.MELVAVEL.ModifierGroupButton.Override.PrepSequence.Table");
                success &= Version_Table("dbo.MELVAVEL.Properties.Table");
                success &= Version_Table("dbo.MELVAVEL.Workstations.Table");
                success &= Version_Table("dbo.Security.Rights.Table");
                success &= Version_Table("dbo.Security.Roles.Table");
                success &= Version_Table("dbo.Security.Roles.Rights.Table");
                success &= Version_Table("dbo.Security.Users.Accounts.Table");
                success &= Version_Table("dbo.Security.Users.Rights.Table");
                success &= Version_Table("dbo.Security.Users.Roles.Table");
                success &= Version_Table("dbo.Security.Users.Settings.Table");
                // Loads resource "dbo_Version_Table" and is logged as "Version".
                success &= Version_Table("dbo.Version.Table");
                success &= Version_Table("dbo.DIFS.Packages.Table");
                success &= Version_Table("dbo.DIFS.Tasks.Commands.Table");
                success &= Version_Table("dbo.MELVAVEL.Concepts.Colors.Table");
                success &= Version_Table("dbo.MELVAVEL.CostCenters.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.Cell.CouponGroups.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.Cell.OptionGroups.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.OrderScreen.Cells.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.Site.ItemUpdates.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.Site.TaxRates.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.Site.MenuItems.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.Site.Menus.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployment.History.Site.OrderScreens.Table");
                success &= Version_Table("dbo.MELVAVEL.DiscountTiers.Table");
                success &= Version_Table("dbo.MELVAVEL.Groups.Table");
                success &= Version_Table("dbo.MELVAVEL.Languages.Table");
                success &= Version_Table("dbo.MELVAVEL.MajorCategories.Table");
                success &= Version_Table("dbo.MELVAVEL.Menus.Table");
                success &= Version_Table("dbo.MELVAVEL.ModifierGroups.Table");
                success &= Version_Table("dbo.MELVAVEL.PrepCategories.Table");
                success &= Version_Table("dbo.MELVAVEL.PrepSequences.Table");
                success &= Version_Table("dbo.MELVAVEL.PriceLevels.Table");
                success &= Version_Table("dbo.MELVAVEL.PriceTierGroups.Table");
                success &= Version_Table("dbo.MELVAVEL.Projects.Table");
                success &= Version_Table("dbo.MELVAVEL.ScreenTierGroups.Table");
                success &= Version_Table("dbo.MELVAVEL.ShiftTiers.Table");
                success &= Version_Table("dbo.MELVAVEL.TaxTiers.Table");
                success &= Version_Table("dbo.MELVAVEL.TaxRateTiers.Table");
                success &= Version_Table("dbo.MELVAVEL.WorkstationNics.Table");
                success &= Version_Table("dbo.MELVAVEL.Workstations.Applications.Table");
                success &= Version_Table("dbo.DIFS.Packages.Tasks.Table");
                success &= Version_Table("dbo.DIFS.PackageStatuses.Table");
                success &= Version_Table("dbo.DIFS.Workstations.Packages.Table");
                success &= Version_Table("dbo.MELVAVEL.Buttons.Properties.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployments.Table");
                success &= Version_Table("dbo.MELVAVEL.DiscountTiers.DiscountLevels.Table");
                success &= Version_Table("dbo.MELVAVEL.DiscountTiers.MajorCategory.Discounts.Table");
                success &= Version_Table("dbo.MELVAVEL.Languages.Strings.Table");
                success &= Version_Table("dbo.MELVAVEL.Menus.Overrides.ShiftPrices.Table");
                success &= Version_Table("dbo.MELVAVEL.Menus.Overrides.Taxes.Table");
                success &= Version_Table("dbo.MELVAVEL.MinorCategories.Table");
                success &= Version_Table("dbo.MELVAVEL.PriceTiers.Table");
                success &= Version_Table("dbo.MELVAVEL.Projects.Items.Table");
                success &= Version_Table("dbo.MELVAVEL.Screens.Table");
                success &= Version_Table("dbo.MELVAVEL.ScreenTiers.Table");
                success &= Version_Table("dbo.MELVAVEL.ShiftTiers.ShiftLevels.Table");
                success &= Version_Table("dbo.MELVAVEL.Sites.Table");
                success &= Version_Table("dbo.MELVAVEL.TaxTiers.MajorCategories.Table");
                success &= Version_Table("dbo.MELVAVEL.TaxTiers.MajorCategory.Taxes.Table");
                success &= Version_Table("dbo.MELVAVEL.TaxTiers.Menu.TaxeCode.Table");
                success &= Version_Table("dbo.MELVAVEL.TaxTiers.Menu.Taxes.Table");
                success &= Version_Table("dbo.MELVAVEL.TaxTiers.TaxLevels.Table");
                success &= Version_Table("dbo.MELVAVEL.TaxRateTiers.TaxRates.Table");
                success &= Version_Table("dbo.MELVAVEL.ButtonProperty.Overrides.ButtonModifierType.Table");
                success &= Version_Table("dbo.MELVAVEL.ButtonProperty.Overrides.PrepCategory.Table");
                success &= Version_Table("dbo.MELVAVEL.ButtonProperty.Overrides.PrepSequence.Table");
                success &= Version_Table("dbo.MELVAVEL.Deployments.Sites.Table");
                success &= Version_Table("dbo.MELVAVEL.DiscountTiers.MinorCategory.Discounts.Table");
                success &= Version_Table("dbo.MELVAVEL.Groups.Sites.Table");
                success &= Version_Table("dbo.MELVAVEL.Items.Table");
                success &= Version_Table("dbo.MELVAVEL.Menus.Screens.Table");
                success &= Version_Table("dbo.MELVAVEL.Projects.Sites.Table");
                success &= Version_Table("dbo.MELVAVEL.Sites.Languages.Table");
                success &= Version_Table("dbo.MELVAVEL.Sites.PrepCategories.Table");
                success &= Version_Table("dbo.MELVAVEL.Sites.PrepSequences.Table");
                success &= Version_Table("dbo.MELVAVEL.Sites.PriceTiers.Table");
                success &= Version_Table("dbo.MELVAVEL.Sites.ScreenTiers.Table");
                success &= Version_Table("dbo.MELVAVEL.Sites.Users.Accounts.Table");
                success &= Version_Table("dbo.MELVAVEL.Sites.Workstations.Table");
                success &= Version_Table("dbo.MELVAVEL.TaxTiers.MinorCategories.Table");
                success &= Version_Table("dbo.MELVAVEL.TaxTiers.MinorCategory.Taxes.Table");
                success &= Version_Table("dbo.MELVAVEL.Buttons.Table");
                success &= Version_Table("dbo.MELVAVEL.Items.Overrides.Discounts.Table");
                // Some dots here are already underscores, but the key still comes out as
                // "dbo_MELVAVEL_Items_Overrides_PrepTimes_Table". Neither "dbo." nor ".Table"
                // matches, so the log shows the whole string.
                success &= Version_Table("dbo_MELVAVEL.Items_Overrides_PrepTimes_Table");
                success &= Version_Table("dbo.MELVAVEL.Items.Overrides.Taxes.Table");
                success &= Version_Table("dbo.MELVAVEL.Items.Prices.Table");
                success &= Version_Table("dbo.MELVAVEL.Sites.PrepCategory.Mapping.Table");
                success &= Version_Table("dbo.MELVAVEL.TaxTier.Item.Override.Tax.Table");
                success &= Version_Table("dbo.MELVAVEL.Buttons.Modifiers.Table");
                success &= Version_Table("dbo.MELVAVEL.Coupons.Table");
                success &= Version_Table("dbo.MELVAVEL.ModifierGroups.Buttons.Table");
                success &= Version_Table("dbo.MELVAVEL.Screens.Layouts.Table");
                success &= Version_Table("dbo.MELVAVEL.Buttons.Modifiers.Buttons.Table");

                // The coupon qualifier and override entries run after dbo.MELVAVEL.Coupons.Table,
                // which is listed above them.
                success &= Version_Table("dbo.MELVAVEL.Coupons.Qualifiers.Table");
                success &= Version_Table("dbo.MELVAVEL.Coupons.Qualifiers.Buttons.Table");
                success &= Version_Table("dbo.MELVAVEL.Coupons.Qualifiers.DiscountLevels.Table");
                success &= Version_Table("dbo.MELVAVEL.Coupons.Qualifiers.MajorCategories.Table");
                success &= Version_Table("dbo.MELVAVEL.Coupons.Qualifiers.MinorCategories.Table");
                success &= Version_Table("dbo.MELVAVEL.Coupons.Overrides.DiscountLevels.Table");
                // ItemTagTypes is applied before ItemTags and ItemTag.Items because of the listed
                // order.
                success &= Version_Table("dbo.MELVAVEL.ItemTagTypes.Table");
                success &= Version_Table("dbo.MELVAVEL.ItemTags.Table");
                // This is the last table script; user-defined functions start only after this
                // whole list has run.
                success &= Version_Table("dbo.MELVAVEL.ItemTag.Items.Table");
            }
            catch (System.Exception ex)
            {
                // Version_Table catches its own exceptions, so this catch sees only exceptions
                // raised outside those calls. In either case the method returns false.
                _logger.Error(ex);
                success = false;
            }
            return success;
        }

        /// <summary>
        /// Runs after every table, each function in its own transaction. For example,
        /// "dbo.GetItemPrice.UserDefinedFunction" loads "dbo_GetItemPrice_UserDefinedFunction" and
        /// is logged as "GetItemPrice".
        /// </summary>
        private bool Version_UserDefinedFunctions()
        {
            bool success = true;
            try
            {
                success &= Version_UserDefinedFunction("dbo.GetCellType.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetCouponGroupMemberList.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetCouponQuantity.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetItemPrice.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetOptionGroupCell.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetOptionGroupCellwithSeed.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetOrderScreen.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetPriceForShifts.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetPricesList.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetPropertyFlag.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetSitePrepCategoryNumber.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetSpecialTaxes.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetTaxesThatApply.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetTaxFlags.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetTaxFlagsOverride.UserDefinedFunction");
                success &= Version_UserDefinedFunction("dbo.GetTaxTierItemOverride.UserDefinedFunction");
                // This is the last function; stored procedures start only after it.
                success &= Version_UserDefinedFunction("dbo.TaxReportGetTaxFlag.UserDefinedFunction");
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
                success = false;
            }
            return success;
        }

        /// <summary>
        /// Runs after all tables and functions, each procedure in its own transaction. For example,
        /// "dbo.MELVAVEL.Export.Main.StoredProcedure" loads
        /// "dbo_MELVAVEL_Export_Main_StoredProcedure" and is logged as "MELVAVEL.Export.Main".
        /// </summary>
        private bool Version_StoredProcedures()
        {
            bool success = true;
            try
            {
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.CleanUp.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.GetButton.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.GetDeletedScreens.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.GetItems.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.GetMenu.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.GetScreen.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.GetUpdatedItems.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.Items.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.Main.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.PrepopulateOptionGroup.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.PurgeTempTables.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.Export.Update.OptionGroup.Cell.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetButtonModifiersWithPrices.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetButtonsWithPrices.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetButtonsWithPrices2.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetButtonsWithPrices3.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetButtonUsedByModifierGroup.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetItemList.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetItemsWithPrices.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetModifierGroups.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetTieredPricing.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetTieredPricing2.StoredProcedure");
                // Entries from here on have no MELVAVEL segment. For example,
                // "dbo.GetConcepts.StoredProcedure" is logged as "GetConcepts".
                success &= Version_StoredProcedure("dbo.GetConcepts.StoredProcedure");
                success &= Version_StoredProcedure("dbo.GetMajorCategories.StoredProcedure");
                success &= Version_StoredProcedure("dbo.GetMinorCategories.StoredProcedure");
                success &= Version_StoredProcedure("dbo.GetNCMScreenCellInfoCIG.StoredProcedure");
                success &= Version_StoredProcedure("dbo.GetPriceTier.StoredProcedure");
                success &= Version_StoredProcedure("dbo.GetPriceTierGroups.StoredProcedure");
                success &= Version_StoredProcedure("dbo.GetSiteGroups.StoredProcedure");
                success &= Version_StoredProcedure("dbo.ItemReport.StoredProcedure");
                success &= Version_StoredProcedure("dbo.PriceReport.StoredProcedure");
                success &= Version_StoredProcedure("dbo.PriceTierReport.StoredProcedure");
                success &= Version_StoredProcedure("dbo.UpdateGlobalItemConceptList.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetPrepCategoryReportData.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetTaxReportHeader.StoredProcedure");
                success &= Version_StoredProcedure("dbo.MELVAVEL.GetTaxReportDetail.StoredProcedure");
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
                success = false;
            }
            return success;
        }

        /// <summary>
        /// Runs eight maintenance scripts in order, each in its own transaction. Version_Database
        /// calls it twice, before the tables and after the procedures, and ignores its result.
        /// </summary>
        private bool Maintenance()
        {
            bool success = true;
            try
            {
                // Names without dots are used unchanged as resource keys, and the log splits them
                // at capitals, for example "Running Maintenance For Coupons".
                success &= Maintenance("MaintenanceForCoupons");
                success &= Maintenance("MaintenanceForConcepts");
                success &= Maintenance("MaintenanceForScreenType");
                success &= Maintenance("MaintenanceForTaxTierMajorCategories");
                success &= Maintenance("MaintenanceForTaxTierMinorCategories");
                success &= Maintenance("PopulateTableApplications");
                success &= Maintenance("MaintenanceForSitePrepCategories");
                // This is the only dotted name in the list; it loads resource
                // "Update_MELVAVEL_Export_Button".
                success &= Maintenance("Update.MELVAVEL.Export.Button");
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
                success = false;
            }
            return success;
        }


        #endregion Methods

        #region Constructors (1)

        /// <summary>
        /// Sets nothing. ConnectionString starts null and must be assigned before Version_Database.
        /// </summary>
        public Versioning()
        { }

        #endregion Constructors
    }
}
