IF OBJECT_ID('[MELVAVEL.GetItemList]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetItemList]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetItemList]
	@ConceptId uniqueidentifier
AS
SELECT ItemId, ItemName, ItemDescription, ItemOverrideNumber, Disabled FROM [MELVAVEL.Items] WHERE ConceptId = @ConceptId ORDER BY ItemOverrideNumber
