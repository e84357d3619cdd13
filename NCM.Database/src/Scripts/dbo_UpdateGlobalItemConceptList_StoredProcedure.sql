IF OBJECT_ID('[UpdateGlobalItemConceptList]') IS NOT NULL
DROP PROCEDURE [dbo].[UpdateGlobalItemConceptList]
GO
CREATE PROCEDURE [dbo].[UpdateGlobalItemConceptList]
	@GlobalItemNumber int
AS
DELETE FROM [MELVAVEL.GlobalItemNumberConcepts] WHERE GlobalItemNumber = @GlobalItemNumber
INSERT INTO [MELVAVEL.GlobalItemNumberConcepts] (GlobalItemNumber, ConceptNames)
SELECT @GlobalItemNumber, STRING_AGG(c.ConceptName, ', ')
FROM [MELVAVEL.Concepts] c
WHERE c.ConceptId IN (SELECT i.ConceptId FROM [MELVAVEL.Items] i
	INNER JOIN [MELVAVEL.Globals.Items] g ON g.GlobalItemId = i.GlobalItemId
	WHERE g.GlobalItemNumber = @GlobalItemNumber)
