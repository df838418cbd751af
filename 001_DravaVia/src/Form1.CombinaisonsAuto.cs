/*
 * Builds automatic load combinations in the shared table CB1, one row per member: column 1 holds
 * the combination number (counter C2i), column 2 the load case, column 3 its factor, and C5i
 * counts rows. combi_auto1E fills it from the case slots of Cs, group by group (row 2, row 3, rows
 * 4 to 8), first as two-member and then as three-member combinations, and stores a CcPsi value in
 * CbE at each third member's row. Combi_auto1 instead writes fixed case numbers 1 to 5 with factor
 * Cext, then calls Combi_auto2 and Combi_improbable. Combi_improbable can, after asking the user,
 * delete combinations that hold a VG case followed by a Pont< case, or a VD case followed by a
 * Pont> case, and then renumber the rest.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;

namespace DravaVia
{
public partial class Form1 : System.Windows.Forms.Form
{
        /// <summary>
        /// Labels of the members of the combination being checked in Combi_improbable, used from
        /// index 1; slots 1 to 5 are blanked before each combination.
        /// </summary>
        string[] Edo;
        /// <summary>
        /// For each group 1 to 6, the number of non-zero slots among Cs columns 1 to 12, filled by
        /// Combi_auto1.
        /// </summary>
        double[] Ns30;
        /// <summary>
        /// Nsi keeps the last group among 1 to 6 whose slot 1 is non-zero; Ns1i is the running
        /// count stored into Ns30; Casneige is set to 2 before Combi_auto2 runs.
        /// </summary>
        double Nsi ,Ns1i ,Casneige;
        /// <summary>
        /// Qc2 is the combination number being checked in Combi_improbable, and Qc5 is the CB1 row
        /// where its members start.
        /// </summary>
        int Qc2 , Qc5;

        /// <summary>
        /// Every combination starts with a row for case 1 (factor 1.35, or 1.0 in the Cext and
        /// second VNA variants), followed by one or two case rows that all share the same C2i.
        /// </summary>
        private void combi_auto1E()
        {

        // Both counters restart, so the table is rewritten from row 1; rows beyond the new C5i are
        // not cleared.
        C2i = 0; C5i = 0; 

        // The else belongs to the inner test, so with Hypodo[18] empty Cext keeps its previous
        // value. Example: Hypodo[22]=5 and Hypodo[21]=3 give Cext=1.67; if 22 is not above 21,
        // Cext becomes 0 and every Cext variant below is skipped.
        if(!string.IsNullOrEmpty(Module1.Hypodo[18])) if(Conversion.Val(Module1.Hypodo[22]) > Conversion.Val(Module1.Hypodo[21])) {Cext = Conversion.Val(Module1.Hypodo[22]) / Conversion.Val(Module1.Hypodo[21]);Cext = Math.Round(Cext, 2);} else Cext = 0;

        if(Cs[2, 1]!= 0)//CLIM
        {   i2 = 1;
            do
            {
                // Each non-zero slot adds one combination of two rows, case 1 at 1.35 and the
                // slot's case at 1.5, so C2i grows by 1 and C5i by 2.
                if(Cs[2, i2]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.35; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[2, i2];CB1[C5i, 3] = 1.5; }
            i2++;} while(i2<=12 );

            if(Cext!= 0)
            {   i2 = 1;
                do
                {
                    if(Cs[2, i2]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.0; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[2, i2];CB1[C5i, 3] = Cext; }
                // With a bound of 1, only slot 1 of row 2 gets this variant, with case 1 at 1.0
                // and the row 2 case at Cext.
                i2++;} while(i2<=1);
            }
        }

        if(Cs[3, 1]!= 0)//VNA
        {   i2 = 1;
            do
            {
                if(Cs[3, i2]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.35; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[3, i2];CB1[C5i, 3] = 1.5; }
        i2++;} while(i2<=12 );
            // A second pass over the same row 3 slots repeats each combination with case 1 at
            // factor 1, so every non-zero slot yields two combinations.
            i2 = 1;
            do
            {
                if(Cs[3, i2]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[3, i2];CB1[C5i, 3] = 1.5; }
        i2++;} while(i2<=12 );
        }

        // Rows 4 to 8 are scanned without first testing slot 1, and each non-zero slot gives a
        // 1.35/1.5 pair.
        i1 = 4;//EXCEPTIONNELLE
        do
        {
            i2 = 1;
            do
            {
                if(Cs[i1, i2]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.35; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[i1, i2];CB1[C5i, 3] = 1.5; }
        i2++;} while(i2<=12 );
        i1++;} while(i1<=8 );

        // Three-row combinations: every pair made of a non-zero row 2 slot and a non-zero row 3
        // slot gets one combination number.
        if(Cs[2, 1]!= 0 & Cs[3, 1]!= 0)//CLIM+VNA
        {   i2 = 1;
            do
            {
                if(Cs[2, i2]!= 0) { i3 = 1;
                do
                {
                    // CbE is set only at the third row, from column 1 of the CcPsi row picked by
                    // the rounded case number of that third case; a case stored as 7 reads
                    // CcPsi[7,1].
                    if(Cs[3, i3]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.35; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[2, i2];CB1[C5i, 3] = 1.5; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[3, i3];CB1[C5i, 3] = 1.5; CbE[C5i] = CcPsi[(int)Math.Round(Cs[3, i3]), 1];}
        i3++;} while(i3<=12 );
        }
        i2++;} while(i2<=12 );
        }

        // Slot 1 of row 4 gates the block, but all rows 4 to 8 are then paired with each non-zero
        // row 2 slot.
        if(Cs[2, 1]!= 0 & Cs[4, 1]!= 0)//CLIM+EXCEP
        {   i2 = 1;
            do
            {
                if(Cs[2, i2]!= 0) { i3 = 4;
                do
                {
                    i4 = 1;
                    do
                    {
                        if(Cs[i3, i4]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.35; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[2, i2];CB1[C5i, 3] = 1.5; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[i3, i4];CB1[C5i, 3] = 1.5; CbE[C5i] = CcPsi[(int)Math.Round(Cs[i3, i4]), 1];}
                    i4++;} while(i4<=12 );
                i3++;} while(i3<=8 );
                }
        i2++;} while(i2<=12 );

                // Cext variant of the same pairing, run for slot 1 of row 2 only: case 1 and the
                // third case at 1.0, the row 2 case at Cext, and CbE taken from column 2 of CcPsi.
                if(Cext != 0) {i2 = 1;//CLIM
                do
                {
                    if(Cs[2, i2]!= 0) { i3 = 4;

                        do
                        {
                        i4 = 1;

                        do
                        {
                            if(Cs[i3, i4]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.0; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[2, i2];CB1[C5i, 3] = Cext; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[i3, i4];CB1[C5i, 3] = 1.0; CbE[C5i] = CcPsi[(int)Math.Round(Cs[i3, i4]), 2]; }
                        i4++;} while(i4<=12 );
                        i3++;} while(i3<=8 );
                    }

                    i2++;} while(i2<=1 );}
        }

        // Same pairs as the CLIM+VNA block with the order swapped: the row 3 case is second and
        // the row 2 case third and sets CbE, so each pair appears twice in the table.
        if(Cs[3, 1]!= 0 & Cs[2, 1]!= 0)//Vent+CLIM
        {   i2 = 1;
            do
            {
                if(Cs[3, i2]!= 0) { i3 = 1;
                do
                {
                    if(Cs[2, i3]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.35; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[3, i2];CB1[C5i, 3] = 1.5; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[2, i3];CB1[C5i, 3] = 1.5; CbE[C5i] = CcPsi[(int)Math.Round(Cs[2, i3]), 1];}
        i3++;} while(i3<=12 );
        }
        i2++;} while(i2<=12 );
        }

        // Row 3 case second, each non-zero slot of rows 4 to 8 third, with CbE from column 1 of
        // CcPsi.
        if(Cs[3, 1]!= 0 & Cs[4, 1]!= 0)//Vent+EXCEP
        {   i2 = 1;
            do
            {
                if(Cs[3, i2]!= 0) { i3 = 4;
                do
                {
                    i4 = 1;
                    do
                    {
                        if(Cs[i3, i4]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.35; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[3, i2];CB1[C5i, 3] = 1.5; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[i3, i4];CB1[C5i, 3] =1.5; CbE[C5i] = CcPsi[(int)Math.Round(Cs[i3, i4]), 1];}
                    i4++;} while(i4<=12 );
                i3++;} while(i3<=8 );
                }
        i2++;} while(i2<=12 );
        }

        // Reverse of CLIM+EXCEP: cases of rows 4 to 8 are second and row 2 cases third, which set
        // CbE.
        if(Cs[4, 1]!= 0 & Cs[2, 1]!= 0)//EXCEP+CLIM
        {   i2 = 4;
            do
            {
                i3 = 1;
                do
                {
                    if(Cs[i2, i3]!= 0) { i4 = 1;

                    do
                    {
                        if(Cs[2, i4]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.35; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[i2, i3];CB1[C5i, 3] = 1.5; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[2, i4];CB1[C5i, 3] = 1.5; CbE[C5i] = CcPsi[(int)Math.Round(Cs[2, i4]), 1];}
                    i4++;} while(i4<=12 );
                    }
                i3++;} while(i3<=12 );
            i2++;} while(i2<=8 );
        }

                // Same as the block above, with row 3 cases in third position.
                if(Cs[4, 1]!= 0 & Cs[3, 1]!= 0)//EXCEP+Vent
                {
                i2 = 4;
                do {
                i3 = 1;
                do
                {
                        if(Cs[i2, i3]!= 0) {
                        i4 = 1;
                        do
                        {
                        if(Cs[3, i4]!= 0) { C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.35; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[i2, i3];CB1[C5i, 3] = 1.5; C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = Cs[3, i4];CB1[C5i, 3] = 1.5; CbE[C5i] = CcPsi[(int)Math.Round(Cs[3, i4]), 1];}
                        i4++;} while(i4<=12 );
                }
                i3++;} while(i3<=12 );
            i2++;} while(i2<=8 );
                }

        }
        /// <summary>
        /// Counts the filled slots of groups 1 to 6, writes combinations with fixed case numbers
        /// rather than Cs values, then passes the resulting table on to Combi_auto2 and
        /// Combi_improbable.
        /// </summary>
        private void Combi_auto1()
        {
        // A zero Cext, as combi_auto1E leaves when Hypodo[22] is not above Hypodo[21], is replaced
        // by 1.67 so the case rows below never get a zero factor.
        if(Cext == 0) Cext = 1.67;

        C2i = 0;C5i = 0;

        i1 = 1;
        do
        {
            // Ns1i is reset for every group whatever slot 1 holds and counts the non-zero slots
            // among 12; slots 1, 2 and 5 filled give Ns30[i1]=3.
            if(Cs[i1, 1]!= 0) Nsi = i1;//lit le point ("i1"), indice "1" de la ligne un des tableaux
                Ns1i = 0;
                i2 = 1;
                do
                {
                    if(Cs[i1, i2] == 0) {}
                    else {Ns1i ++;}
        i2++;} while(i2<=12 );
        Ns30[i1] = Ns1i;
        i1++;} while(i1<=6 );

        // Combination 1 is always written: case 1 at 1.0 with case 2 at Cext.
        C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1 ;CB1[C5i, 3] = 1.0; ;//charge permanente

        C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 2 ;CB1[C5i, 3] = Cext;

        // With NeigeAccu equal to 3, case 1 is paired with case 3; non-zero slot 3 of row 2 then
        // adds case 4, and only inside that, non-zero slot 4 adds case 5.
        if(NeigeAccu == 3) {C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1 ;CB1[C5i, 3] = 1.0;
                            C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 3 ;CB1[C5i, 3] = Cext;
                        if(Cs[2, 3] != 0) {
                                                C2i ++;C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 1 ;CB1[C5i, 3] = 1.0;
                                                C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 4 ;CB1[C5i, 3] = Cext;
                                      if(Cs[2, 4] != 0) {
                                                C2i ++;C5i ++;CB1[C5i, 1] = C2i ;CB1[C5i, 2] = 1;CB1[C5i, 3] = 1.0;
                                                C5i ++;CB1[C5i, 1] = C2i;CB1[C5i, 2] = 5;   CB1[C5i, 3] = Cext;
                                      }
                         }   }

        Casneige = 2;
        // Combi_improbable runs after Combi_auto2 and checks whatever the table holds at that
        // point.
        Combi_auto2();
        Combi_improbable();
        }
        /// <summary>
        /// After a Yes answer, removes whole combinations from CB1 (and from CbE when TypCal is 2),
        /// shifting later rows down so combination numbers stay contiguous.
        /// </summary>
        private void Combi_improbable()
        {
        Q2do = "";
        // This first pass only detects whether any row's label, taken from Ccdo by the rounded
        // case number in column 2, begins with the four characters Pont.
        for (j=1 ; j<=C5i ; j++)
        {
            Qdo = Ccdo[(int)Math.Round(CB1[j, 2])];
            Q1do = "";
            for (jj=0 ; jj<=3 ; jj++)
            {
                Q1do += Conversions.ToString(Qdo[jj]);
            }
            if(Q1do == "Pont") Q2do = Q1do;
        }

        if(Q2do == "Pont")
            {Module1.MsStyle = Conversions.ToString(0);
            Module1.MsQuest = "ELIMINER LES COMBINAISONS IMPROBABLES ? \n ( Ex. VENT vers la droite avec PONT vers la gauche )";
            Module1.MsNBt = 2;
            Module1.MsBtLab[1] = "Oui";
            Module1.MsBtLab[2] = "Non";
            Module1.MsBtFocus = 1;
            Module1.MsBtResu = 0;
            DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
            if(Module1.MsBtResu == 1)
            {

            Qc2 = 1;

            // Each pass checks combination Qc2; after a removal the scan restarts from combination
            // 1, and it ends once Qc2 reaches C2i.
            while (true)
            {
            bool reprise = false;
            q = 0;
            for (j=1 ; j<=5 ; j++)
            {
                Edo[j] = "       ";
            }

            // Members of one combination sit on consecutive rows, so Qc5 is the first matching row
            // and q the member count.
            for(j=1; j <= C5i; j++)
            {
                if(CB1[j, 1] == Qc2)
                {
                    if(q==0) Qc5 = j;
                    q++;
                    Edo[(int)Math.Round(q)] = Ccdo[(int)Math.Round(CB1[j, 2])];
                }
            }

            // A removal needs a VG label followed later in the same combination by Pont< (or VD
            // followed by Pont>); since the search starts after j, the reverse order is kept.
            for (j=1 ; j<= q && !reprise ; j++)
            {
                Q1do = "";
                Q1do = Conversions.ToString(Edo[j][0]) + Edo[j][1];
                if(Q1do=="VG")
                {
                    for (jj=j + 1; jj<=q ; jj++)
                    {
                        Q2do = "";
                        // PadRight keeps Substring from failing on labels shorter than five
                        // characters.
                        Q2do = Edo[jj].PadRight(5).Substring(0, 5);
                        if (Q2do == "Pont<")
                        {
                        // Rows after the combination are renumbered first and then moved up by q,
                        // so the copies already carry the lowered numbers. Example: combination 3
                        // on rows 7 to 9 with C5i=12: rows 10 to 12 lose 1, are copied onto rows 7
                        // to 9, and C5i becomes 9.
                        for(jjj=(int)Math.Round(Qc5 + q);jjj<=C5i;jjj++) CB1[jjj, 1] = CB1[jjj, 1]-1;

                        for(jjj=Qc5 ; jjj<=(int)Math.Round(C5i - q);jjj++)
                        {
                            CB1[jjj, 1] = CB1[(int)Math.Round(jjj + q), 1];
                            CB1[jjj, 2] = CB1[(int)Math.Round(jjj + q), 2];
                            CB1[jjj, 3] = CB1[(int)Math.Round(jjj + q), 3];
                            if(TypCal == 2) CbE[jjj] = CbE[(int)Math.Round(jjj + q)];
                        }
                        C2i = C2i- 1;
                        C5i =(int)Math.Round(C5i- q);
                        Qc2 = 1;
                        // The flag ends the j loop through its condition, while break only leaves
                        // the jj loop.
                        reprise = true;
                        break;
                        }
                    }
                }
                // Mirror of the VG branch, pairing VD with a later Pont> label.
                if(Q1do == "VD")
                {
                    for(jj=j + 1 ; jj<=q ; jj++)
                    {
                        Q2do = "";
                        Q2do = Edo[jj].PadRight(5).Substring(0, 5);
                        if(Q2do == "Pont>")
                        {
                            for(jjj=(int)Math.Round(Qc5 + q);jjj<=C5i;jjj++) CB1[jjj, 1] = CB1[jjj, 1]-1;

                            for(jjj=Qc5 ; jjj<=(int)Math.Round(C5i - q);jjj++)
                            {
                                    CB1[jjj, 1] = CB1[(int)Math.Round(jjj + q), 1];
                                    CB1[jjj, 2] = CB1[(int)Math.Round(jjj + q), 2];
                                    CB1[jjj, 3] = CB1[(int)Math.Round(jjj + q), 3];
                                    if(TypCal == 2) CbE[jjj] = CbE[(int)Math.Round(jjj + q)];
                            }
                            C2i = C2i- 1;
                            C5i =(int)Math.Round(C5i- q);
                            Qc2 = 1;
                            reprise = true;
                            break;
                        }
                    }
                }

            }
        // After a removal Qc2 is already back at 1, so the next pass rescans from the first
        // combination.
        if(reprise) continue;
        if(Qc2 >= C2i) break;
        Qc2 ++;
            }
            }
            }

	}
	}
}
