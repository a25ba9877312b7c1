using System;
using System.Data;
using Xunit;

namespace DravoTec.WinForms.DataProviders.Tests
{
    public class CrosstabDataProviderTests
    {
        // Rows of (Year, Product, Sales); a null product is a row with no column heading.
        static DataTable Table(params object[] rows)
        {
            DataTable t = new DataTable();
            t.Columns.Add("Year", typeof(string));
            t.Columns.Add("Product", typeof(string));
            t.Columns.Add("Sales", typeof(double));
            for (int i = 0; i < rows.Length; i += 3) t.Rows.Add(rows[i], rows[i + 1] ?? (object)DBNull.Value, rows[i + 2]);
            return t;
        }

        static Chart Bind(DataTable table, params FieldMap[] fields)
        {
            Chart chart = new Chart();
            foreach (FieldMap f in fields) chart.DataSourceSettings.Fields.Add(f);
            chart.DataSource = new CrosstabDataProvider(table);
            return chart;
        }

        static readonly FieldMap Year = new FieldMap("Year", FieldUsage.Point), Product = new FieldMap("Product", FieldUsage.Series),
            Sales = new FieldMap("Sales", FieldUsage.Value);

        [Fact]
        public void RowsBecomeOneSeriesPerColumnHeadingWithTheNullHeadingAsOther()
        {
            DataTable t = Table("2020", "Bonds", 10.0, "2020", "Stocks", 20.0, "2021", "Bonds", 30.0, "2021", null, 5.0);

            Chart chart = Bind(t, Year, Product, Sales);

            Assert.Equal(3, chart.Data.Series);
            Assert.Equal(2, chart.Data.Points);
            Assert.Equal(new[] { "Bonds", "Stocks", "Other" }, new[] { chart.Series[0].Text, chart.Series[1].Text, chart.Series[2].Text });
            Assert.Equal("2021", chart.Data.Labels[1]);
            Assert.Equal(30.0, chart.Data.Y[0, 1]);
            Assert.Equal(20.0, chart.Data.Y[1, 0]);
            Assert.Equal(5.0, chart.Data.Y[2, 1]);
            Assert.Equal(Data.Hidden, chart.Data.Y[1, 1]);
        }

        [Fact]
        public void ANewDataSourceIsRead()
        {
            Chart chart = Bind(Table("2020", "Bonds", 10.0), Year, Product, Sales);
            CrosstabDataProvider provider = (CrosstabDataProvider)chart.DataSource;

            provider.DataSource = Table("2020", "Stocks", 20.0, "2020", "Gold", 30.0);
            chart.DataSource = provider;

            Assert.Equal(new[] { "Stocks", "Gold" }, new[] { chart.Series[0].Text, chart.Series[1].Text });
            Assert.Equal(30.0, chart.Data.Y[1, 0]);

            // Compressed X values number each series' points from 0 again on every read.
            provider.RowHeadingSettings = RowHeadingSettings.CompressedXValues;
            chart.DataSource = provider;
            chart.DataSource = provider;
            Assert.Equal(1, chart.Data.Points);
        }

        [Fact]
        public void ARowWithoutItsRowHeadingRaises()
        {
            DataTable t = Table("2020", "Bonds", 10.0);
            Assert.Equal("RowHeadingRequired", Assert.Throws<Exception>(() => Bind(t, new FieldMap("Quarter", FieldUsage.Point), Product, Sales)).Message);

            t.Rows.Add(DBNull.Value, "Bonds", 1.0);
            Assert.Equal("NoNullValues", Assert.Throws<Exception>(() => Bind(t, Year, Product, Sales)).Message);
        }

        [Fact]
        public void AFieldMapWithoutAHeadingRaises()
        {
            DataTable t = Table("2020", "Bonds", 10.0);
            Assert.Equal("RowHeadingNotFound", Assert.Throws<Exception>(() => Bind(t, Product, Sales)).Message);
            Assert.Equal("ColumnHeadingNotFound", Assert.Throws<Exception>(() => Bind(t, Year, Sales)).Message);
            Assert.Equal("ValueHeadingNotFound", Assert.Throws<Exception>(() => Bind(t, Year, Product)).Message);
        }
    }
}
