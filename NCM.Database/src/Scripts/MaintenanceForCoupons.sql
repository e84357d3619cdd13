IF OBJECT_ID('[MELVAVEL.Coupons]') IS NOT NULL
UPDATE [MELVAVEL.Coupons] SET ReportingDiscount = 0 WHERE ReportingDiscount IS NULL
