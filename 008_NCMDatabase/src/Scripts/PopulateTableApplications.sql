IF OBJECT_ID('[MELVAVEL.Applications]') IS NOT NULL
IF NOT EXISTS (SELECT * FROM [MELVAVEL.Applications] WHERE ApplicationName = 'POSitouch')
INSERT INTO [MELVAVEL.Applications] (ApplicationName, ApplicationDescription) VALUES ('POSitouch', 'POSitouch point of sale')
