IF OBJECT_ID('[PriceTierReport]') IS NOT NULL
DROP PROCEDURE [dbo].[PriceTierReport]
GO
CREATE PROCEDURE [dbo].[PriceTierReport]
	@ConceptName nvarchar(255)
AS
SELECT c.ConceptName, g.PriceTierGroupName, pt.PriceTierName, pt.PriceTierDescription
FROM [MELVAVEL.PriceTierGroups] g
INNER JOIN [MELVAVEL.Concepts] c ON c.ConceptId = g.ConceptId
INNER JOIN [MELVAVEL.PriceTiers] pt ON pt.PriceTierGroupId = g.PriceTierGroupId
WHERE c.ConceptName = @ConceptName
ORDER BY g.PriceTierGroupName, pt.PriceTierName
