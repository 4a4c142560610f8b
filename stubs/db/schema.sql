-- Stand-in for the Oracle schema MT1050 reads: only the tables and columns the stubs query.
CREATE TABLE tenpo_mst (kaisya int, tenpo int, tenpo_nm varchar(40));
CREATE TABLE systm (kaisya int, hajime int, sime int);
CREATE TABLE kmf (kaisya int, kyaku bigint, tenpo int, nyukai_date int);
CREATE TABLE urtzm (kaisya int, tenpo int, uri_date int, kyaku bigint, kosu numeric, urkei numeric);
CREATE INDEX urtzm_idx_1 ON urtzm (kaisya, uri_date, tenpo);
CREATE TABLE msg_mst (msg_no int, msg varchar(200));
CREATE SEQUENCE print_seq_999;
