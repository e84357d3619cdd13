IF OBJECT_ID('[GetCouponQuantity]') IS NOT NULL
DROP FUNCTION [dbo].[GetCouponQuantity]
GO
CREATE FUNCTION [dbo].[GetCouponQuantity] (@CouponId uniqueidentifier)
RETURNS decimal(18,4)
AS
BEGIN
	RETURN (SELECT ISNULL(CouponCompQuantity, 1) FROM [MELVAVEL.Coupons] WHERE CouponId = @CouponId)
END
