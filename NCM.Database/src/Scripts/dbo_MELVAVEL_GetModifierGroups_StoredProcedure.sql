IF OBJECT_ID('[MELVAVEL.GetModifierGroups]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetModifierGroups]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetModifierGroups]
	@ConceptId uniqueidentifier
AS
SELECT ModifierGroupId, ModifierGroupName, ModifierGroupDescription, ScreenNumber, Disabled FROM [MELVAVEL.ModifierGroups] WHERE ConceptId = @ConceptId ORDER BY ModifierGroupName
