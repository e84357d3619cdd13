IF OBJECT_ID('[GetCouponGroupMemberList]') IS NOT NULL
DROP FUNCTION [dbo].[GetCouponGroupMemberList]
GO
CREATE FUNCTION [dbo].[GetCouponGroupMemberList] (@CouponId uniqueidentifier)
RETURNS nvarchar(max)
AS
BEGIN
	RETURN (SELECT STRING_AGG(CAST(q.CouponItemSequence AS nvarchar(10)), ',') FROM [MELVAVEL.Coupons.Qualifiers] q WHERE q.CouponId = @CouponId)
END
