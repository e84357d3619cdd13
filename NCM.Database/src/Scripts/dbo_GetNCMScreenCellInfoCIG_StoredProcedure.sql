IF OBJECT_ID('[GetNCMScreenCellInfoCIG]') IS NOT NULL
DROP PROCEDURE [dbo].[GetNCMScreenCellInfoCIG]
GO
CREATE PROCEDURE [dbo].[GetNCMScreenCellInfoCIG]
	@ConceptId uniqueidentifier
AS
SELECT sc.ScreenNumber, sc.ScreenName, l.ScreenLayoutRow + l.ScreenLayoutColumn * 11 + 1 AS CellNumber, b.ButtonName, b.ButtonType
FROM [MELVAVEL.Screens] sc
INNER JOIN [MELVAVEL.Screens.Layouts] l ON l.ScreenId = sc.ScreenId
INNER JOIN [MELVAVEL.Buttons] b ON b.ButtonId = l.ButtonId
WHERE sc.ConceptId = @ConceptId AND l.ScreenTierId IS NULL
ORDER BY sc.ScreenNumber, CellNumber
