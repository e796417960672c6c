/*
 * Exercises the typed table adapters of the three SQLite databases on fresh copies in the test's
 * own folder. Each adapter gets its own connection from Connect, the way the forms set one up. The
 * checks cover four things. Filling shows the seed data matches the program's enums. Single-row
 * insert, update and delete each affect exactly one row, with the old values passed along.
 * TableAdapterManager.UpdateAll writes inserts, updates and deletes across tables that have
 * foreign keys between them. A concurrency failure in UpdateAll leaves the database unchanged and
 * the dataset's changes still pending.
 */
using System;
using System.Data;
using System.Linq;
using Baustellensicherung.AdressenDataSetTableAdapters;
using Baustellensicherung.BaustellensicherungDataSetTableAdapters;
using Baustellensicherung.PLZDataSetTableAdapters;
using SydeLio;
using Xunit;

namespace Baustellensicherung.Tests
{
    /// <summary>
    /// The table adapters on copies of the databases built next to the program, each given its
    /// connection as the forms do.
    /// </summary>
    public class DataAdapterTests : DataFolder
    {
        /// <summary>
        /// xUnit builds a new instance for each test, so every test starts on freshly copied
        /// databases, and Dispose removes them.
        /// </summary>
        public DataAdapterTests()
        {
            Copy();
        }

        [Fact]
        public void EachAdapterFillsItsTableFromItsDatabase()
        {
            BaustellensicherungDataSet ds = new BaustellensicherungDataSet();
            // Each fill opens the database named by the connection string, which points into this
            // test's folder.
            new RegelplanTableAdapter { Connection = Connect(DatabaseType.ABS) }.Fill(ds.Regelplan);
            new TextbausteinTableAdapter { Connection = Connect(DatabaseType.ABS) }.Fill(ds.Textbaustein);
            new TextbausteinEingabeTableAdapter { Connection = Connect(DatabaseType.ABS) }.Fill(ds.TextbausteinEingabe);
            new Regelplan_TextbausteinTableAdapter { Connection = Connect(DatabaseType.ABS) }.Fill(ds.Regelplan_Textbaustein);
            new FussnoteTableAdapter { Connection = Connect(DatabaseType.ABS) }.Fill(ds.Fussnote);
            new Fussnote_RegelplanTableAdapter { Connection = Connect(DatabaseType.ABS) }.Fill(ds.Fussnote_Regelplan);
            AdressenDataSet adressen = new AdressenDataSet();
            new AdresseTableAdapter { Connection = Connect(DatabaseType.Adressen) }.Fill(adressen.Adresse);
            new AntragstellerTableAdapter { Connection = Connect(DatabaseType.Adressen) }.Fill(adressen.Antragsteller);
            PLZDataSet plz = new PLZDataSet();
            new PLZTableAdapter { Connection = Connect(DatabaseType.PLZ) }.Fill(plz.PLZ);

            // A plan for every value of SydeLio.Regelplan, under that value.
            Assert.Equal(Enum.GetValues(typeof(Regelplan)).Cast<int>().OrderBy(x => x), ds.Regelplan.Select(x => (int)x.ID_regelplan).OrderBy(x => x));
            // Text blocks reach their inputs and plans; the inputs cover the kinds the Bescheid form
            // shows, and the blocks every TextbausteinOption.
            Assert.Contains(ds.Textbaustein, x => x.GetTextbausteinEingabeRows().Any() && x.GetRegelplan_TextbausteinRows().Any());
            // These are the input kinds checked for.
            foreach (InputTyp kind in new[] { InputTyp.ComboBox, InputTyp.CheckBox, InputTyp.SingleTextBox })
            {
                Assert.Contains(ds.TextbausteinEingabe, x => (InputTyp)x.Typ == kind);
            }
            foreach (TextbausteinOption option in Enum.GetValues(typeof(TextbausteinOption)))
            {
                // SpecialProperty is read as flags. Because x & 0 always equals 0, NoOption is
                // instead matched by a block with no flags at all. For any other option, every bit
                // of the option must be set: a block with 3 would cover an option of value 2 but
                // not one of value 4.
                Assert.Contains(ds.Textbaustein, x => option == TextbausteinOption.NoOption ? x.SpecialProperty == 0 : ((TextbausteinOption)x.SpecialProperty & option) == option);
            }
            // At least one footnote must have all three tooltip fields filled.
            Assert.Contains(ds.Fussnote, x => !x.IsTooltip_bildNull() && !x.IsTooltip_breiteNull() && !x.IsTooltip_hoeheNull());
            // At least one link row must point at a footnote that exists.
            Assert.Contains(ds.Fussnote_Regelplan, x => ds.Fussnote.Any(f => f.ID_fussnote == x.FID_fussnote));
            Assert.NotEmpty(adressen.Adresse);
            Assert.NotEmpty(adressen.Antragsteller);
            // A postcode of several towns, and a town of several postcodes.
            Assert.Contains(plz.PLZ.GroupBy(x => x.PLZ), g => g.Count() > 1);
            // Grouping by town finds a town that has more than one postcode.
            Assert.Contains(plz.PLZ.GroupBy(x => x.Ort), g => g.Count() > 1);
        }

        [Fact]
        public void InsertUpdateAndDeleteThroughTheAdaptersReachTheDatabase()
        {
            AdresseTableAdapter adresse = new AdresseTableAdapter { Connection = Connect(DatabaseType.Adressen) };
            // Insert returns the number of affected rows. The first name and the salutation are
            // left null.
            Assert.Equal(1, adresse.Insert("Gemeinde Steyregg", null, "Berger", "Stadtplatz", 4221, "Steyregg", "3", null));
            // The ID is assigned by the database, so it is looked up by the name.
            long id = adresse.GetData().Single(x => (string)x["Bezeichnung"] == "Gemeinde Steyregg").ID_adresse;
            // The new values come first, then the ID and the row as it was inserted, nulls
            // included. One affected row shows the row was found with those old values.
            Assert.Equal(1, adresse.Update("Stadtgemeinde Steyregg", "Eva", "Berger", "Stadtplatz", 4221, "Steyregg", "3", "Frau", id, "Gemeinde Steyregg", null, "Berger", "Stadtplatz", 4221, "Steyregg", "3", null));
            Assert.Equal("Eva", adresse.GetData().Single(x => x.ID_adresse == id)["Ansprechpartner_vorname"]);
            // Delete also takes the row's current values, here the ones written by the update.
            Assert.Equal(1, adresse.Delete(id, "Stadtgemeinde Steyregg", "Eva", "Berger", "Stadtplatz", 4221, "Steyregg", "3", "Frau"));
            Assert.DoesNotContain(adresse.GetData(), x => x.ID_adresse == id);

            AntragstellerTableAdapter antragsteller = new AntragstellerTableAdapter { Connection = Connect(DatabaseType.Adressen) };
            Assert.Equal(1, antragsteller.Insert("Karl", "Hofer", "Hofer Bau", "Linzer Straße", "7", 4221, "Steyregg", new byte[] { 1, 2, 3 }, 2.5m));
            id = antragsteller.GetData().Single(x => (string)x["Firma"] == "Hofer Bau").ID_antragsteller;
            Assert.Equal(1, antragsteller.Update("Karl", "Hofer", "Hofer Bau GmbH", "Linzer Straße", "7", 4221, "Steyregg", null, 3.0, id, "Karl", "Hofer", "Hofer Bau", "Linzer Straße", "7", 4221, "Steyregg", 2.5));
            // The logo height comes back as the double 3.0.
            Assert.Equal(3.0, antragsteller.GetData().Single(x => x.ID_antragsteller == id)["Logo_hoehe"]);
            Assert.Equal(1, antragsteller.Delete(id, "Karl", "Hofer", "Hofer Bau GmbH", "Linzer Straße", "7", 4221, "Steyregg", 3.0));
            Assert.DoesNotContain(antragsteller.GetData(), x => x.ID_antragsteller == id);

            FussnoteTableAdapter fussnote = new FussnoteTableAdapter { Connection = Connect(DatabaseType.ABS) };
            // Unlike the addresses, footnotes are inserted with an explicit ID, 200, so the row
            // can be found without a search.
            Assert.Equal(1, fussnote.Insert(200, "Umleitung beschildern", "Die Umleitung wird beschildert.", null, null, null));
            Assert.Equal(1, fussnote.Update("Umleitung beschildern", "Die Umleitung wird beidseitig beschildert.", 200, 50, null, 200, "Umleitung beschildern", "Die Umleitung wird beschildert.", null, null));
            Assert.Equal(50, fussnote.GetData().Single(x => x.ID_fussnote == 200).Tooltip_hoehe);
            Assert.Equal(1, fussnote.Delete(200, "Umleitung beschildern", "Die Umleitung wird beidseitig beschildert.", 200, 50));
            Assert.DoesNotContain(fussnote.GetData(), x => x.ID_fussnote == 200);

            TextbausteinEingabeTableAdapter eingabe = new TextbausteinEingabeTableAdapter { Connection = Connect(DatabaseType.ABS) };
            // Input 100 is a combo belonging to text block 4, which the seed data is assumed to
            // contain.
            Assert.Equal(1, eingabe.Insert(100, 4, (int)InputTyp.ComboBox, "durch Baustellenampel", 1, 4, "Art der Regelung"));
            Assert.Equal(1, eingabe.Update(4, (int)InputTyp.ComboBox, "durch eine Baustellenampel", 1, 4, "Art der Regelung", 100, 4, (int)InputTyp.ComboBox, "durch Baustellenampel", 1, 4, "Art der Regelung"));
            Assert.Equal("durch eine Baustellenampel", eingabe.GetData().Single(x => x.ID_textbaustein_eingabe == 100).Text);
            Assert.Equal(1, eingabe.Delete(100, 4, (int)InputTyp.ComboBox, "durch eine Baustellenampel", 1, 4, "Art der Regelung"));
            Assert.DoesNotContain(eingabe.GetData(), x => x.ID_textbaustein_eingabe == 100);
            // Foreign keys are on, as the connection string asks: an input of no text block is refused.
            Assert.ThrowsAny<Exception>(() => eingabe.Insert(101, 9999, (int)InputTyp.CheckBox, "Text", 1, 1, "Erklärung"));
        }

        [Fact]
        public void UpdateAllWritesAddedChangedAndDeletedRows()
        {
            AdressenDataSet adressen = new AdressenDataSet();
            // InsertUpdateDelete makes the manager write added rows first, then changed rows, then
            // deleted ones.
            AdressenDataSetTableAdapters.TableAdapterManager adressenManager = new AdressenDataSetTableAdapters.TableAdapterManager
            {
                AdresseTableAdapter = new AdresseTableAdapter { Connection = Connect(DatabaseType.Adressen) },
                AntragstellerTableAdapter = new AntragstellerTableAdapter { Connection = Connect(DatabaseType.Adressen) },
                UpdateOrder = AdressenDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete,
            };
            // Both tables are filled, so the change, the deletion and the new row all belong to
            // loaded data.
            adressenManager.AdresseTableAdapter.Fill(adressen.Adresse);
            adressenManager.AntragstellerTableAdapter.Fill(adressen.Antragsteller);
            DataRow neu = adressen.Antragsteller.NewRow();
            neu["Vorname"] = "Karl"; neu["Nachname"] = "Hofer"; neu["Firma"] = "Hofer Bau"; neu["Strasse"] = "Linzer Straße";
            neu["Hausnummer"] = "7"; neu["Postleitzahl"] = 4221; neu["Ort"] = "Steyregg";
            adressen.Antragsteller.Rows.Add(neu);
            // These edits rely on seed rows with IDs 1 and 2.
            adressen.Antragsteller.First(x => x.ID_antragsteller == 1)["Firma"] = "Gruber Bau GmbH";
            adressen.Adresse.First(x => x.ID_adresse == 2).Delete();

            // The 3 is one inserted, one updated and one deleted row.
            Assert.Equal(3, adressenManager.UpdateAll(adressen));

            // A successful UpdateAll accepts the changes, so the dataset has none left.
            Assert.False(adressen.HasChanges());
            AdressenDataSet.AntragstellerDataTable antragsteller = adressenManager.AntragstellerTableAdapter.GetData();
            Assert.Contains(antragsteller, x => (string)x["Firma"] == "Hofer Bau");
            Assert.Equal("Gruber Bau GmbH", antragsteller.Single(x => x.ID_antragsteller == 1)["Firma"]);
            Assert.DoesNotContain(adressenManager.AdresseTableAdapter.GetData(), x => x.ID_adresse == 2);

            // As the text block form: a new block with an input and a plan, a block deleted with its
            // inputs and plans, a changed footnote. The foreign keys hold only if the parents are
            // inserted first and deleted last.
            BaustellensicherungDataSet ds = new BaustellensicherungDataSet();
            BaustellensicherungDataSetTableAdapters.TableAdapterManager manager = new BaustellensicherungDataSetTableAdapters.TableAdapterManager
            {
                FussnoteTableAdapter = new FussnoteTableAdapter { Connection = Connect(DatabaseType.ABS) },
                TextbausteinTableAdapter = new TextbausteinTableAdapter { Connection = Connect(DatabaseType.ABS) },
                TextbausteinEingabeTableAdapter = new TextbausteinEingabeTableAdapter { Connection = Connect(DatabaseType.ABS) },
                Regelplan_TextbausteinTableAdapter = new Regelplan_TextbausteinTableAdapter { Connection = Connect(DatabaseType.ABS) },
            };
            // The tables are loaded before the new rows are added, so that the new rows join the
            // existing ones.
            manager.FussnoteTableAdapter.Fill(ds.Fussnote);
            manager.TextbausteinEingabeTableAdapter.Fill(ds.TextbausteinEingabe);
            manager.Regelplan_TextbausteinTableAdapter.Fill(ds.Regelplan_Textbaustein);
            manager.TextbausteinTableAdapter.Fill(ds.Textbaustein);
            // Block 100's text has a {0} slot, which its single text input is meant to fill.
            ds.Textbaustein.Rows.Add(100, 60, "Zufahrt", "Die Zufahrt zu {0} bleibt frei.", true, 0);
            ds.TextbausteinEingabe.Rows.Add(100, 100, (int)InputTyp.SingleTextBox, "Grundstück", 1, 1, "Zufahrt zu");
            // This link joins block 100 to plan RP_K1.
            ds.Regelplan_Textbaustein.Rows.Add((long)Regelplan.RP_K1, 100);
            // The first test shows that such a block, with both inputs and plans, exists.
            BaustellensicherungDataSet.TextbausteinRow block = ds.Textbaustein.First(x => x.GetTextbausteinEingabeRows().Any() && x.GetRegelplan_TextbausteinRows().Any());
            long deleted = block.ID_textbescheid;
            // The child rows are marked deleted before their parent, so their deletions are part
            // of the same UpdateAll. Concat<DataRow> joins the two differently typed row arrays.
            foreach (DataRow child in block.GetTextbausteinEingabeRows().Concat<DataRow>(block.GetRegelplan_TextbausteinRows()))
            {
                child.Delete();
            }
            block.Delete();
            ds.Fussnote.First(x => x.ID_fussnote == 13)["Kurzbeschreibung"] = "Gelbe Baustellenmarkierung";

            // The row count is not checked here. The reloads below check what was saved.
            manager.UpdateAll(ds);

            Assert.False(ds.HasChanges());
            BaustellensicherungDataSet saved = new BaustellensicherungDataSet();
            manager.TextbausteinTableAdapter.Fill(saved.Textbaustein);
            manager.TextbausteinEingabeTableAdapter.Fill(saved.TextbausteinEingabe);
            manager.Regelplan_TextbausteinTableAdapter.Fill(saved.Regelplan_Textbaustein);
            // The new block comes back with exactly its one input.
            Assert.Equal(new[] { "Grundstück" }, saved.Textbaustein.Single(x => x.ID_textbescheid == 100).GetTextbausteinEingabeRows().Select(x => x.Text));
            Assert.Equal(new[] { (long)Regelplan.RP_K1 }, saved.Textbaustein.Single(x => x.ID_textbescheid == 100).GetRegelplan_TextbausteinRows().Select(x => x.FID_regelplan));
            // The deleted block is gone, which would fail if its children had blocked the delete.
            Assert.DoesNotContain(saved.Textbaustein, x => x.ID_textbescheid == deleted);
            Assert.Equal("Gelbe Baustellenmarkierung", manager.FussnoteTableAdapter.GetData().Single(x => x.ID_fussnote == 13).Kurzbeschreibung);
        }

        [Fact]
        public void UpdateAllWritesNothingWhenARowFails()
        {
            AdressenDataSet adressen = new AdressenDataSet();
            AntragstellerTableAdapter adapter = new AntragstellerTableAdapter { Connection = Connect(DatabaseType.Adressen) };
            AdressenDataSetTableAdapters.TableAdapterManager manager = new AdressenDataSetTableAdapters.TableAdapterManager { AntragstellerTableAdapter = adapter };
            adapter.Fill(adressen.Antragsteller);
            // Both rows are changed, so the manager has two updates to write.
            adressen.Antragsteller.First(x => x.ID_antragsteller == 1)["Ort"] = "Traun";
            adressen.Antragsteller.First(x => x.ID_antragsteller == 2)["Ort"] = "Leoben";
            // Someone else changes the second applicant in the meantime.
            Execute(DatabaseType.Adressen, "UPDATE Antragsteller SET Firma = :value WHERE ID_antragsteller = 2", "Mayr Bau KG");

            // The failed row surfaces as DBConcurrencyException instead of a silent update of zero
            // rows.
            Assert.Throws<DBConcurrencyException>(() => manager.UpdateAll(adressen));

            // The dataset keeps its pending changes, so nothing was accepted.
            Assert.True(adressen.HasChanges());
            // Row 1 still has its seeded town, so its update, though written before the failure,
            // was rolled back with the rest.
            Assert.Equal("Leonding", adapter.GetData().Single(x => x.ID_antragsteller == 1)["Ort"]);
        }
    }
}
