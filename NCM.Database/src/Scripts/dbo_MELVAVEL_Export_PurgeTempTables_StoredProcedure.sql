IF OBJECT_ID('[MELVAVEL.Export.PurgeTempTables]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.PurgeTempTables]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.PurgeTempTables]
AS
DELETE FROM [MELVAVEL.Export.Button]
DELETE FROM [MELVAVEL.Export.Item]
DELETE FROM [MELVAVEL.Export.ModifierGroup]
DELETE FROM [MELVAVEL.Export.ModifierGroupButton]
DELETE FROM [MELVAVEL.Export.ModifierGroups.Buttons]
DELETE FROM [MELVAVEL.Export.OptionGroup.Cell]
DELETE FROM [MELVAVEL.Export.Button.CouponGroup]
DELETE FROM [MELVAVEL.Export.Button.OptionGroup]
DELETE FROM [MELVAVEL.Export.Deployment.CouponGroups]
DELETE FROM [MELVAVEL.Export.OptionGroup.Cell.Detail]
