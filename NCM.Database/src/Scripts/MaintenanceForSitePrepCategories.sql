IF OBJECT_ID('[MELVAVEL.Sites.PrepCategories]') IS NOT NULL
UPDATE [MELVAVEL.Sites.PrepCategories]
SET ConceptId = (SELECT s.ConceptId FROM [MELVAVEL.Sites] s WHERE s.SiteId = [MELVAVEL.Sites.PrepCategories].SiteId)
WHERE ConceptId IS NULL
