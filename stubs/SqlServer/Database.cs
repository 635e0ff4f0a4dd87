// Stand-in for SQL Server, written for this project's adapters: runs their T-SQL on SQLite, one
// statement at a time, and says what each statement gave (rows, or the count of rows it changed).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using SQLitePCL;

namespace SqlServer;

enum ColumnType { Int, DateTime, VarChar, NVarChar, VarBinary }

/// <summary>What one statement gave: a result set (Names, Types, Rows), or for INSERT, UPDATE and
/// DELETE the count of rows it changed.</summary>
sealed class Outcome
{
    public string[] Names;
    public ColumnType[] Types;
    public List<object[]> Rows;
    public int Count;
    public byte Command;
}

sealed class Database : IDisposable
{
    static readonly CultureInfo Invariant = CultureInfo.InvariantCulture;
    static readonly DateTime Epoch = new DateTime(1900, 1, 1);
    const string DateFormat = "yyyy-MM-dd HH:mm:ss.fff";

    readonly SqliteConnection connection = new SqliteConnection("Data Source=:memory:");

    /// <summary>Opens the database file as schema dbo, and creates its tables from db/rss.sql when the
    /// file is new; like SQL Server's IDENTITY, AUTOINCREMENT never gives a deleted row's ID again.</summary>
    public Database(string file)
    {
        bool isNew = !File.Exists(file);
        connection.Open();
        using (var attach = connection.CreateCommand())
        {
            attach.CommandText = "ATTACH DATABASE @file AS dbo";
            attach.Parameters.AddWithValue("@file", file);
            attach.ExecuteNonQuery();
        }
        if (!isNew)
            return;
        using var reader = new StreamReader(typeof(Database).Assembly.GetManifestResourceStream("rss.sql"));
        string schema = Regex.Replace(reader.ReadToEnd(), @"\(\s*MAX\s*\)", "", RegexOptions.IgnoreCase);
        schema = Regex.Replace(schema, @"IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)\s*(PRIMARY KEY)", "$1 AUTOINCREMENT", RegexOptions.IgnoreCase);
        foreach (var _ in Execute(schema, new List<SqliteParameter>())) { }
    }

    /// <summary>Runs a batch statement by statement, yielding each one's outcome as it ends; a failing
    /// statement throws SqliteException and ends the batch.</summary>
    public IEnumerable<Outcome> Execute(string sql, List<SqliteParameter> parameters)
    {
        string rest = Regex.Replace(sql, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase);
        while (true)
        {
            int rc = raw.sqlite3_prepare_v2(connection.Handle, rest, out sqlite3_stmt statement, out string tail);
            SqliteException.ThrowExceptionForRC(rc, connection.Handle);
            if (statement == null || statement.IsInvalid)
                yield break;
            string text = rest.Substring(0, rest.Length - tail.Length);
            statement.Dispose();
            rest = tail;
            yield return Run(text, parameters);
        }
    }

    Outcome Run(string text, List<SqliteParameter> parameters)
    {
        using var command = connection.CreateCommand();
        command.CommandText = text;
        foreach (var parameter in parameters)
            command.Parameters.Add(new SqliteParameter(parameter.ParameterName, parameter.Value));
        using var reader = command.ExecuteReader();
        if (reader.FieldCount == 0)
        {
            string verb = text.TrimStart().Split(' ', '\t', '\r', '\n')[0].ToUpperInvariant();
            byte code = verb switch { "INSERT" => 0xC3, "UPDATE" => 0xC5, "DELETE" => 0xC4, _ => 0 };
            return new Outcome { Command = code, Count = code == 0 ? 0 : reader.RecordsAffected };
        }
        var outcome = new Outcome { Command = 0xC1, Names = new string[reader.FieldCount], Types = new ColumnType[reader.FieldCount], Rows = new List<object[]>() };
        for (int i = 0; i < reader.FieldCount; i++)
        {
            outcome.Names[i] = reader.GetName(i);
            outcome.Types[i] = TypeOf(reader.GetDataTypeName(i).ToUpperInvariant());
        }
        while (reader.Read())
        {
            var row = new object[reader.FieldCount];
            for (int i = 0; i < row.Length; i++)
                row[i] = reader.IsDBNull(i) ? null : reader.GetValue(i);
            outcome.Rows.Add(row);
        }
        outcome.Count = outcome.Rows.Count;
        return outcome;
    }

    /// <summary>The SQL Server type of a column, from the type its table declares (or, for an
    /// expression, from SQLite's type of its value).</summary>
    static ColumnType TypeOf(string declared)
    {
        if (declared.Contains("INT")) return ColumnType.Int;
        if (declared.Contains("DATE")) return ColumnType.DateTime;
        if (declared.Contains("BIN") || declared.Contains("BLOB")) return ColumnType.VarBinary;
        if (declared.StartsWith("VARCHAR") || declared.StartsWith("CHAR")) return ColumnType.VarChar;
        return ColumnType.NVarChar;
    }

    /// <summary>SQL Server's datetime (days since 1900-01-01, ticks of 1/300 s) as the text SQLite keeps.</summary>
    public static string DateText(int days, uint ticks) =>
        Epoch.AddDays(days).AddMilliseconds((ticks * 10L + 1) / 3).ToString(DateFormat, Invariant);

    /// <summary>The text SQLite keeps as SQL Server's datetime: days since 1900-01-01 and ticks of 1/300 s.</summary>
    public static (int Days, uint Ticks) DateParts(string text)
    {
        DateTime value = DateTime.Parse(text, Invariant);
        int days = (value.Date - Epoch).Days;
        uint ticks = (uint)Math.Round(value.TimeOfDay.TotalMilliseconds * 0.3);
        return ticks == 25920000 ? (days + 1, 0u) : (days, ticks);
    }

    public void Dispose() => connection.Dispose();
}
