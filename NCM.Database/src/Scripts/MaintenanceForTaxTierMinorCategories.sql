IF OBJECT_ID('[MELVAVEL.TaxTiers.MinorCategories]') IS NOT NULL
UPDATE [MELVAVEL.TaxTiers.MinorCategories]
SET CategoryNumber = (SELECT mi.MinorCategoryNumber FROM [MELVAVEL.MinorCategories] mi WHERE mi.MinorCategoryID = [MELVAVEL.TaxTiers.MinorCategories].MinorCategoryId)
WHERE CategoryNumber IS NULL
