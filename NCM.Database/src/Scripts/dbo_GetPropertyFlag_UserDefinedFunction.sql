IF OBJECT_ID('[GetPropertyFlag]') IS NOT NULL
DROP FUNCTION [dbo].[GetPropertyFlag]
GO
CREATE FUNCTION [dbo].[GetPropertyFlag] (@ObjectId uniqueidentifier, @PropertyName nvarchar(255))
RETURNS nvarchar(1)
AS
BEGIN
	RETURN ISNULL((SELECT CASE pr.PropertyValue WHEN 'True' THEN 'Y' ELSE 'N' END FROM [MELVAVEL.Properties] pr
		WHERE pr.ObjectId = @ObjectId AND pr.PropertyName = @PropertyName), 'N')
END
