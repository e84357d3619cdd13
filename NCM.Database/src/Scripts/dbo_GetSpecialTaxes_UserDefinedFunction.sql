IF OBJECT_ID('[GetSpecialTaxes]') IS NOT NULL
DROP FUNCTION [dbo].[GetSpecialTaxes]
GO
CREATE FUNCTION [dbo].[GetSpecialTaxes] (@ButtonPropertyId uniqueidentifier)
RETURNS nvarchar(1)
AS
BEGIN
	RETURN (SELECT CASE WHEN ButtonHasSpecialTaxes = 1 THEN 'Y' ELSE 'N' END FROM [MELVAVEL.Buttons.Properties] WHERE ButtonPropertyId = @ButtonPropertyId)
END
