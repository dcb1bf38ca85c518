-- Stand-in for SQL Server's master database (stubs/SqlClient): loaded into the PostgreSQL database "master".
-- A database is attached while it accepts connections; sp_detach_db stops that, sp_attach_db
-- (run by SqlConnection.Open for AttachDbFilename) allows it again. Re-running this file is harmless.
CREATE OR REPLACE FUNCTION sp_detach_db(dbname text) RETURNS int LANGUAGE plpgsql AS $$
BEGIN
  EXECUTE format('ALTER DATABASE %I ALLOW_CONNECTIONS false', dbname);
  RETURN 0;
END $$;

CREATE OR REPLACE FUNCTION sp_attach_db(dbname text) RETURNS int LANGUAGE plpgsql AS $$
BEGIN
  EXECUTE format('ALTER DATABASE %I ALLOW_CONNECTIONS true', dbname);
  RETURN 0;
END $$;

CREATE OR REPLACE VIEW sysdatabases AS
  SELECT datname::varchar AS name FROM pg_database WHERE datallowconn AND NOT datistemplate;
