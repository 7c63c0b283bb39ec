#!/usr/bin/env bash
# MT0313 のローカル PostgreSQL: ロール mt0313 とデータベース mt0313 を作り直し、スキーマを読み込む。
# root で実行する（postgres ユーザーで psql を使う）。
set -euo pipefail
cd "$(dirname "$0")"
runuser -u postgres -- psql -v ON_ERROR_STOP=1 -q <<'SQL'
SET client_min_messages = warning;
DROP DATABASE IF EXISTS mt0313;
DROP ROLE IF EXISTS mt0313;
CREATE ROLE mt0313 LOGIN PASSWORD 'mt0313';
CREATE DATABASE mt0313 OWNER mt0313;
SQL
PGPASSWORD=mt0313 psql -v ON_ERROR_STOP=1 -q -h 127.0.0.1 -U mt0313 -d mt0313 -f MT0313.sql
