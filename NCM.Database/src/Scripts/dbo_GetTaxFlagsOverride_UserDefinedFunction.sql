IF OBJECT_ID('[GetTaxFlagsOverride]') IS NOT NULL
DROP FUNCTION [dbo].[GetTaxFlagsOverride]
GO
CREATE FUNCTION [dbo].[GetTaxFlagsOverride] (@ItemId uniqueidentifier, @TaxNumber int)
RETURNS nvarchar(1)
AS
BEGIN
	RETURN (SELECT CASE WHEN EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Taxes] o
		WHERE o.ItemId = @ItemId AND o.TaxNumber = @TaxNumber AND o.ItemOverrideTax = 1) THEN 'Y' ELSE 'N' END)
END
