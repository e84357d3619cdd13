IF OBJECT_ID('[GetConcepts]') IS NOT NULL
DROP PROCEDURE [dbo].[GetConcepts]
GO
CREATE PROCEDURE [dbo].[GetConcepts]
AS
SELECT ConceptId, ConceptName, ConceptDescription FROM [MELVAVEL.Concepts] WHERE Disabled = 0 ORDER BY ConceptName
