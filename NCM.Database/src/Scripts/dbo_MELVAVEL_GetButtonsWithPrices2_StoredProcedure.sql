IF OBJECT_ID('[MELVAVEL.GetButtonsWithPrices2]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetButtonsWithPrices2]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetButtonsWithPrices2]
	@ConceptId uniqueidentifier,
	@IncludeDisabledButtons bit = 0
AS
EXEC [dbo].[MELVAVEL.GetButtonsWithPrices3] @ConceptId, @IncludeDisabledButtons
