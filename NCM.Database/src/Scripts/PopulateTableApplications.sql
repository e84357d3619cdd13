IF OBJECT_ID('[MELVAVEL.Applications]') IS NOT NULL
INSERT INTO [MELVAVEL.Applications] (ApplicationName, ApplicationDescription)
SELECT 'POSitouch', 'POSitouch point of sale'
WHERE NOT EXISTS (SELECT * FROM [MELVAVEL.Applications] WHERE ApplicationName = 'POSitouch')
