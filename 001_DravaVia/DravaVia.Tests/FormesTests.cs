using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace DravaVia.Tests
{
    // Answers the MyMsgBox prompts of a routine as its user would, while it runs. Each time the box
    // shows (it lays itself out on Shown, as Xvfb raises no Activated), the first unused
    // answer whose key is in the question is typed (double: number, string: text, then OK) or
    // clicked (int: button number); with none, Enter takes what the box proposes. Past 300
    // questions the box answers 9 (leave), which the wizards take as an exit. Any other modal
    // window is handed to the answer keyed by its Name (an Action<Form>), else closed (Escape).
    // Returns the questions asked and the titles of the other windows.
    static class Reponses
    {
        public static List<string> Pendant(Action routine, params (string cle, object rep)[] table)
        {
            var vues = new List<string>();
            var faites = new bool[table.Length];
            var b = My.MyProject.Forms.MyMsgBox;
            bool nouvelle = false;
            EventHandler montre = (s, e) => nouvelle = b.Visible;
            EventHandler repond = (s, e) =>
            {
                if (!nouvelle || !b.Visible)
                    return;
                nouvelle = false;
                vues.Add(Module1.MsQuest);
                object rep = null;
                for (int k = 0; k < table.Length && rep == null; k++)
                    if (!faites[k] && !(table[k].rep is Delegate) && Module1.MsQuest.Contains(table[k].cle)) { faites[k] = true; rep = table[k].rep; }
                if (vues.Count > 300) { Module1.MsBtResu = 9; b.Close(); return; }
                if (rep is double d) b.NumericUpDown1.Value = (decimal)d;
                if (rep is string t) b.TextBox1.Text = t;
                int n = rep is int c ? c : Module1.MsStyle == "0" ? Math.Max(Module1.MsBtFocus, 1) : 8;
                ((Button)Prive.Lire(b, "Button" + n)).PerformClick();
            };
            EventHandler ferme = (s, e) =>
            {
                foreach (var x in new List<Form>(Application.OpenForms.Cast<Form>()))
                    if (x != b && x.Modal && x.Visible)
                    {
                        vues.Add("[" + x.Text + "]");
                        int k = Array.FindIndex(table, t => t.cle == x.Name);
                        if (k >= 0) ((Action<Form>)table[k].rep)(x); else x.Close();
                    }
            };
            b.VisibleChanged += montre;
            Application.Idle += repond;
            Application.Idle += ferme;
            try { routine(); }
            finally { Application.Idle -= repond; Application.Idle -= ferme; b.VisibleChanged -= montre; }
            return vues;
        }
    }

    [Collection("Form1")]
    public class FormesTests
    {
        [Fact]
        public void MyMsgBoxRendLeNombreTapeEtLeChoixClique()
        {
            Module1.MsStyle = "1";
            Module1.MsDeci = 1;
            Module1.MsInput = 3;
            Module1.MsQuest = "Hauteur ?";
            Reponses.Pendant(() => My.MyProject.Forms.MyMsgBox.ShowDialog(), ("Hauteur", 1234.5));
            Assert.Equal((8, 1234.5), (Module1.MsBtResu, Module1.MsInput));
            Module1.MsStyle = "0";
            Module1.MsNBt = 3;
            Module1.MsBtLab[1] = "Un"; Module1.MsBtLab[2] = "Deux"; Module1.MsBtLab[3] = "Trois";
            Module1.MsQuest = "Lequel ?";
            // The second question, shown without Activated, shows its own text and buttons only.
            var b = My.MyProject.Forms.MyMsgBox;
            var vu = "";
            EventHandler lit = (s, e) => { if (b.Visible) vu = b.Label1.Text + string.Concat(b.Controls.Cast<Control>().Where(c => c.Visible && c != b.Panel1).Select(c => " " + c.Text)); };
            Application.Idle += lit;
            try { Reponses.Pendant(() => b.ShowDialog(), ("Lequel", 3)); }
            finally { Application.Idle -= lit; }
            Assert.Equal((3, "Lequel ? Trois Deux Un"), (Module1.MsBtResu, vu));
        }

        // The grid's level, laid out on Shown and again on Activated (under a window manager): one figure
        // typed over the offered 0 (the key replaces the selection) and O K clicked is the level taken.
        [Fact]
        public void UnChiffreTapeEtOKCliqueEstLaValeurPrise()
        {
            var b = My.MyProject.Forms.MyMsgBox;
            Module1.MsStyle = "11";
            Module1.MsDeci = 0;
            Module1.MsInput = 0;
            Module1.MsBtResu = 0;
            Module1.MsQuest = "NIVEAU de la grille ?";
            EventHandler tape = (s, e) =>
            {
                if (!b.Visible || Module1.MsBtResu != 0) return;
                Prive.Appel(b, "OnActivated", EventArgs.Empty);
                b.NumericUpDown1.Controls.OfType<TextBox>().Single().SelectedText = "7";
                b.Button8.PerformClick();
            };
            Application.Idle += tape;
            try { b.ShowDialog(); }
            finally { Application.Idle -= tape; }
            Assert.Equal((8, 7.0), (Module1.MsBtResu, Module1.MsInput));
        }

        // The load dialogs: the roof weight 12 + Enter (which rewrites the box's text unchanged), then
        // a figure typed over it and Vérification clicked is the weight taken. The snow and wind zones are
        // given (else Vérification waits for the maps); typed once, as the dialog's messages answered re-enter.
        [Theory]
        [InlineData(typeof(Charges))]
        [InlineData(typeof(ChargesEC))]
        public void UnChiffreTapeApresEntreeEstLePoidsVerifie(Type dialogue)
        {
            var x = (Form)Activator.CreateInstance(dialogue);
            var t = ((NumericUpDown)Prive.Lire(x, "NumericUpDown4")).Controls.OfType<TextBox>().Single();
            Module1.Hypodo[18] = "A1"; Module1.Hypodo[24] = "2";
            bool tape = false;
            Action<Form> verifie = d =>
            {
                if (tape) return;
                tape = true;
                t.SelectAll(); t.SelectedText = "12";
                Prive.Appel(t, "OnKeyPress", new KeyPressEventArgs('\r'));
                t.SelectAll(); t.SelectedText = "3";
                ((Button)Prive.Lire(d, "Button2")).PerformClick();
                d.Close();
            };
            Reponses.Pendant(() => x.ShowDialog(), (x.Name, verifie));
            Assert.Equal("3", Module1.Hypodo[12]);
        }

        // PLA asks the plate thickness in a 408 x 160 box: its question, value box and buttons lie inside it.
        [Fact]
        public void LaQuestionDeLaPlaqueTientDansLaBoiteDe408()
        {
            var f = new Form1();
            var b = My.MyProject.Forms.MyMsgBox;
            var vu = "";
            EventHandler mesure = (s, e) => { if (b.Visible) vu = b.Width + string.Concat(new Control[] { b.Panel1, b.NumericUpDown1, b.Button8, b.Button9 }.Where(c => !b.ClientRectangle.Contains(c.Bounds)).Select(c => " " + c.Name)); };
            Application.Idle += mesure;
            try { Reponses.Pendant(() => Prive.Appel(f, "Button40_Click", f, EventArgs.Empty), ("EPAISSEUR", 5.0)); }
            finally { Application.Idle -= mesure; }
            Assert.Equal("408", vu);
        }

        [Fact]
        public void LaCarteSismiqueDonneLaZoneQueForm1Lit()
        {
            var f = new Form1();
            var carte = My.MyProject.Forms.CarteSismique;
            EventHandler clic = (s, e) => { if (carte.Visible) carte.Button4.PerformClick(); };
            Application.Idle += clic;
            try { carte.ShowDialog(); }
            finally { Application.Idle -= clic; }
            Assert.Equal((4, "moyenne", 2), (Module1.RegSis, Module1.RegSisDo, Module1.ChargesFait));
            Prive.Appel(f, "Form1_activate", f, EventArgs.Empty);
            Assert.Equal("4", f.Label267.Text);
            Assert.Equal("moyenne : Agr=1.6 m/s2", f.Label269.Text);
        }
    }
}
