IF OBJECT_ID('[MELVAVEL.Concepts]') IS NOT NULL
UPDATE [MELVAVEL.Concepts] SET ConceptIsLocked = 0 WHERE ConceptIsLocked IS NULL
