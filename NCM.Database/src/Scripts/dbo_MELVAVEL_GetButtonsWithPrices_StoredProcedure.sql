IF OBJECT_ID('[MELVAVEL.GetButtonsWithPrices]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetButtonsWithPrices]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetButtonsWithPrices]
	@ConceptId uniqueidentifier,
	@IncludeDisabledButtons bit = 0
AS
EXEC [dbo].[MELVAVEL.GetButtonsWithPrices3] @ConceptId, @IncludeDisabledButtons
