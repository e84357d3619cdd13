IF DB_ID('<DatabaseName>') IS NULL
CREATE DATABASE [<DatabaseName>]
