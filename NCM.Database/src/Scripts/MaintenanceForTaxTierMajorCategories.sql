IF OBJECT_ID('[MELVAVEL.TaxTiers.MajorCategories]') IS NOT NULL
UPDATE [MELVAVEL.TaxTiers.MajorCategories]
SET CategoryNumber = (SELECT mj.MajorCategoryNumber FROM [MELVAVEL.MajorCategories] mj WHERE mj.MajorCategoryID = [MELVAVEL.TaxTiers.MajorCategories].MajorCategoryId)
WHERE CategoryNumber IS NULL
