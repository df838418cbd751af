/*
 * Runs one windowed bulk edit over the drawing's element tables, then resets the edit code and
 * redraws. The pixel window is tested in one of two ways. In the 3D view it is compared with
 * projected screen points in axy. In the LONG, TRANS and PLAN views the window corners are first
 * converted into drawing units with that view's origin and scale, then the two coordinates the
 * view shows are tested, plus a strict slice test on the third axis when that view's slice flag is
 * on. The passes run in a fixed order (line attributes, erasure, move/copy/collect, text), and
 * each is gated by a disjoint set of TypGlobe values, so one call runs at most one of them.
 * Results reach the edit routines through form fields rather than parameters: the loop counters i,
 * ii and iii, the converted edges Zx1 to Zy2, and the offsets read from the spinners. Copy mode
 * and the type 13 repeated-offset refusal return early and leave TypGlobe as it was.
 */
using Microsoft.VisualBasic;
using System;
using System.Linq;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Applies one bulk edit, chosen by TypGlobe, to every element inside the selection window
        /// (BGx, BGy)-(HDx, HDy), then sets TypGlobe back to 0 and redraws. TypGlobe 2 to 8 changes
        /// line attributes through modifligne, 9, 10, 11, 240 and 241 erase, 12, 13, 14 and 100
        /// move, copy or collect points, and 15 updates text. All element arrays are walked from
        /// index 1 up to and including their count.
        /// </summary>
        private void modifglobale()
        {
            // The window corners are normalised before any test below, because every window test
            // uses strict ordering such as BGx < x < HDx. In pixel space the Y test is reversed
            // (axy[.,2] < BGy and > HDy), so BGy is the lower edge on screen.
            corrigefenetre();
            // The fin* locals copy each loop's upper bound once, before that loop starts. A count
            // that changes inside a loop, such as epu1 after an erasure or a copy, therefore does
            // not move that loop's end. Only the erase pass picks up a new epu1, because it
            // restarts and copies the count again.
            int finEpu, finAxy, finAxy2, finTop, finPolyg, finPeri, finPoints, finCo3s, finPex, finAxym;
            // Line-attribute pass. Only rows with epu[i,7] equal to 1 or 2 are processed, so point
            // rows (epu[i,7] == 0) are never touched here.
            if (TypGlobe >= 2 & TypGlobe <= 8)
            {
                // Changecoutrait is set afresh on every call. The choice between testing both ends
                // and testing either end depends only on the current TypGlobe and never on an
                // earlier call.
                Changecoutrait = 0;
                // TypGlobe 3, 6 and 8 set Changecoutrait to 1, and a line then counts as soon as
                // one end is in the window. All other types in this range need both ends inside.
                if (TypGlobe == 3 | TypGlobe == 6 | TypGlobe == 8) Changecoutrait = 1;
                // The row counter is the form field i, not a local. modifligne and the other edit
                // routines are called with no arguments, so at each call i names the epu row that
                // passed the test, and ii or iii names the projection that matched.
                this.i = 1;
                // Rows are numbered from 1 to epu1 inclusive, so slot 0 of epu is never read here.
                // With epu1 equal to 0 the loop body never runs and no line attribute changes.
                finEpu = epu1;
                for (; i <= finEpu; i += 1)
                {
                    // Columns 1 to 3 of epu hold the first end (X, Y, Z) and columns 4 to 6 hold
                    // the second end. Every view test below picks two of these columns.
                    if (epu[i, 7] == 1d | epu[i, 7] == 2d)
                    {
                        // Changecoutrait 0 gives the both-ends rule, used by types 2, 4, 5 and 7.
                        // The else branch further down holds the either-end tests for types 3, 6
                        // and 8.
                        if (Changecoutrait == 0)
                        {
                            // In the 3D view the slab limits (Largau3D..Lardroi3D and so on) are
                            // inclusive. A coordinate exactly on a limit is kept, unlike the
                            // strict tests of the 2D views.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "3D", false) == 0)
                            {
                                // Each slab flag works on its own. TrancheT3D limits X to
                                // Largau3D..Lardroi3D, TrancheH3D limits Y to
                                // Longbas3D..Longhaut3D, and TrancheV3D limits Z to
                                // Niveaub3D..Niveauh3D. With several flags on, a line must lie
                                // inside every active slab. With all three off, no slab test is
                                // made and only the window decides.
                                if (TrancheT3D == 1)
                                {
                                    // Leaving through L15 skips the rest of this row, including
                                    // the LONG, TRANS and PLAN tests. Only one typdess branch can
                                    // match anyway.
                                    if (epu[i, 1] < Largau3D | epu[i, 1] > Lardroi3D) goto L15;
                                    // The second end is held to the same X slab. A line with
                                    // either end outside the slab is left unchanged.
                                    if (epu[i, 4] < Largau3D | epu[i, 4] > Lardroi3D) goto L15;
                                }
                                if (TrancheH3D == 1)
                                {
                                    // Example: with Longbas3D = 0 and Longhaut3D = 100, a line
                                    // from Y = 10 to Y = 120 is dropped here because its second
                                    // end, at 120, is above the upper limit.
                                    if (epu[i, 2] < Longbas3D | epu[i, 2] > Longhaut3D) goto L15;
                                    if (epu[i, 5] < Longbas3D | epu[i, 5] > Longhaut3D) goto L15;
                                }
                                if (TrancheV3D == 1)
                                {
                                    // Both ends' Z values must lie within Niveaub3D..Niveauh3D,
                                    // and a value equal to a limit still passes.
                                    if (epu[i, 3] < Niveaub3D | epu[i, 3] > Niveauh3D) goto L15;
                                    if (epu[i, 6] < Niveaub3D | epu[i, 6] > Niveauh3D) goto L15;
                                }
                                // axy holds the projected screen points of the 3D view, and
                                // axy[.,6] is the epu row each one belongs to. The nested scan
                                // looks for two projected points of row i inside the window, which
                                // are taken as both ends of the line.
                                this.ii = 1;
                                // axy1 is the number of projected points. The outer scan visits
                                // every one of them for each epu row, so this test costs about
                                // epu1 × axy1 comparisons, and more when a pair is searched.
                                finAxy = axy1;
                                for (; ii <= finAxy; ii += 1)
                                {
                                    // The row number i is compared with the value stored in
                                    // axy[ii,6], so only an exact match links a projection to this
                                    // row. Projections of all other rows are skipped.
                                    if (i == axy[ii, 6])
                                    {
                                        // Example of the pixel test: after corrigefenetre with BGx
                                        // = 100, HDx = 400, BGy = 300 and HDy = 50, a projection
                                        // at (250, 200) passes. One at (100, 200) fails because
                                        // the X test is strict, so a point lying on the edge does
                                        // not count.
                                        if (axy[ii, 1] > BGx & axy[ii, 1] < HDx & axy[ii, 2] < BGy & axy[ii, 2] > HDy)
                                        {
                                            // The inner scan starts after ii, so one projected
                                            // point cannot be paired with itself. If more than two
                                            // points of row i are in the window, modifligne is
                                            // called once for each pair found.
                                            this.iii = checked(ii + 1);
                                            // finAxy2 holds the same count, axy1. It is a separate
                                            // local because the inner loop runs inside the outer
                                            // one, which still needs its own bound.
                                            finAxy2 = axy1;
                                            for (; iii <= finAxy2; iii += 1)
                                            {
                                                if (i == axy[iii, 6])
                                                {
                                                    // Each pair of in-window projections that belong to
                                                    // row i makes one call. At that moment ii and iii
                                                    // hold the two projection indices and i holds the
                                                    // row.
                                                    if (axy[iii, 1] > BGx & axy[iii, 1] < HDx & axy[iii, 2] < BGy & axy[iii, 2] > HDy) modifligne();
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            // The view branches are separate if statements, not else-if, but
                            // typdess can equal only one name, so at most one runs for a row. The
                            // comparison is binary, so case matters. A typdess that matches none
                            // of 3D, LONG, TRANS or PLAN leaves the row untouched.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                            {
                                // Converts the pixel window into drawing units for the
                                // longitudinal view. Example: with XgmmL = 10, rapixL = 2 and BGx
                                // = 40, Xgpix is -20 and Zx1 = (40 + 20) / 2 = 30. The Y axis is
                                // negated because screen Y grows downward.
                                Xgpix = -XgmmL * rapixL;
                                // Continuing the example with YhmmL = 50: Yhpix is 100, so BGy =
                                // 300 gives Zy1 = -(300 - 100) / 2 = -100, and HDy = 60 gives Zy2
                                // = -(60 - 100) / 2 = 20. Zy1 comes out lower than Zy2 because BGy
                                // is the larger pixel Y.
                                Yhpix = YhmmL * rapixL;
                                // Zx1 comes from the left pixel corner and Zx2 from the right one.
                                // The strict tests below treat Zx1 as the lower bound, which holds
                                // while rapixL is positive and BGx is less than HDx. These results
                                // go into form fields, so each view branch overwrites what the
                                // last one stored.
                                Zx1 = (BGx - Xgpix) / rapixL;
                                Zy1 = -(BGy - Yhpix) / rapixL;
                                Zx2 = (HDx - Xgpix) / rapixL;
                                Zy2 = -(HDy - Yhpix) / rapixL;
                                // With a longitudinal slice active (TrancheH != 0), both ends must
                                // also lie strictly between Longbas and Longhaut in Y. Otherwise
                                // depth is ignored.
                                if (TrancheH == 0)
                                {
                                    // The longitudinal view shows X against Z, so columns 1/3 and
                                    // 4/6 are tested.
                                    if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                    {
                                        // The second end is tested only after the first has
                                        // passed. modifligne therefore runs at most once per row
                                        // in this branch, and only when all four tested
                                        // coordinates of both ends are strictly inside.
                                        if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) modifligne();
                                    }
                                }
                                else
                                {
                                    // Both ends must have Y strictly between Longbas and Longhaut
                                    // before the window is tested. Unlike the 3D slabs, an end
                                    // lying exactly on a limit is left out.
                                    if (epu[i, 2] > Longbas & epu[i, 2] < Longhaut & epu[i, 5] > Longbas & epu[i, 5] < Longhaut)
                                    {
                                        if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                        {
                                            if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) modifligne();
                                        }
                                    }
                                }
                            }
                            // This is the same conversion as for LONG, but with the cross-section
                            // origin XgmmT, YhmmT and the scale rapixT. Here Zx1..Zx2 are compared
                            // with Y values and Zy1..Zy2 with Z values.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                            {
                                // Example: XgmmT = 5 and rapixT = 4 give Xgpix = -20, so a BGx of
                                // 100 maps to Zx1 = (100 + 20) / 4 = 30, which is then compared
                                // with the drawing's Y.
                                Xgpix = -XgmmT * rapixT;
                                Yhpix = YhmmT * rapixT;
                                Zx1 = (BGx - Xgpix) / rapixT;
                                Zy1 = -(BGy - Yhpix) / rapixT;
                                Zx2 = (HDx - Xgpix) / rapixT;
                                Zy2 = -(HDy - Yhpix) / rapixT;
                                // TrancheT 0 means there is no slice along X, so X is not tested
                                // at all in this view.
                                if (TrancheT == 0)
                                {
                                    // The cross-section view shows Y against Z (columns 2/3 and
                                    // 5/6). Its slice limits Largau..Lardroi apply to X.
                                    if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                    {
                                        if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) modifligne();
                                    }
                                }
                                else
                                {
                                    // Both ends need X strictly between Largau and Lardroi. A line
                                    // that crosses a slice limit is not changed, even if it lies
                                    // inside the window.
                                    if (epu[i, 1] > Largau & epu[i, 1] < Lardroi & epu[i, 4] > Largau & epu[i, 4] < Lardroi)
                                    {
                                        if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                        {
                                            if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) modifligne();
                                        }
                                    }
                                }
                            }
                            // In the plan view Zx1..Zx2 bound X and Zy1..Zy2 bound Y, both
                            // computed with XgmmP, YhmmP and rapixP.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                            {
                                // Example: XgmmP = 0, YhmmP = 200 and rapixP = 1 give Xgpix = 0
                                // and Yhpix = 200. Pixel X then equals drawing X, and pixel Y 50
                                // maps to drawing Y -(50 - 200) = 150.
                                Xgpix = -XgmmP * rapixP;
                                Yhpix = YhmmP * rapixP;
                                Zx1 = (BGx - Xgpix) / rapixP;
                                Zy1 = -(BGy - Yhpix) / rapixP;
                                Zx2 = (HDx - Xgpix) / rapixP;
                                Zy2 = -(HDy - Yhpix) / rapixP;
                                // TrancheV 0 means there is no level slice, so Z is ignored in
                                // this view.
                                if (TrancheV == 0)
                                {
                                    // The plan view shows X against Y (columns 1/2 and 4/5). Its
                                    // slice limits Niveaub..Niveauh apply to Z.
                                    if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                    {
                                        if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2) modifligne();
                                    }
                                }
                                else
                                {
                                    // Both ends need Z strictly between Niveaub and Niveauh before
                                    // the window is tested.
                                    if (epu[i, 3] > Niveaub & epu[i, 3] < Niveauh & epu[i, 6] > Niveaub & epu[i, 6] < Niveauh)
                                    {
                                        if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                        {
                                            if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2) modifligne();
                                        }
                                    }
                                }
                            }
                        }
                        else
                        {
                            // Either-end mode: each end is tested on its own, and modifligne runs
                            // once per end found inside. A line with both ends inside is therefore
                            // handled twice.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "3D", false) == 0)
                            {
                                // Only the first end's X, Y and Z (columns 1 to 3) are checked
                                // against the active slabs here. Failing any of them skips only
                                // this end's scan.
                                if (TrancheT3D == 1)
                                {
                                    // When the first end fails the slab, L12 jumps straight to the
                                    // second end's test instead of dropping the whole line.
                                    if (epu[i, 1] < Largau3D | epu[i, 1] > Lardroi3D) goto L12;
                                }
                                if (TrancheH3D == 1)
                                {
                                    if (epu[i, 2] < Longbas3D | epu[i, 2] > Longhaut3D) goto L12;
                                }
                                if (TrancheV3D == 1)
                                {
                                    if (epu[i, 3] < Niveaub3D | epu[i, 3] > Niveauh3D) goto L12;
                                }
                                // The scan below matches projections by row number only. It calls
                                // modifligne for every projection of row i that lies in the
                                // window.
                                this.ii = 1;
                                finAxy = axy1;
                                for (; ii <= finAxy; ii += 1)
                                {
                                    // The row match comes first and the window test second, so
                                    // projections of other rows never call modifligne.
                                    if (i == axy[ii, 6])
                                    {
                                        if (axy[ii, 1] > BGx & axy[ii, 1] < HDx & axy[ii, 2] < BGy & axy[ii, 2] > HDy) modifligne();
                                    }
                                }
                                // The second end of the line is tested here. The first end's
                                // result has no effect on it.
                                L12:
                                if (TrancheT3D == 1)
                                {
                                    // If the second end fails any active slab, the row ends at
                                    // L15. The first end's scan above has already run if its slabs
                                    // passed.
                                    if (epu[i, 4] < Largau3D | epu[i, 4] > Lardroi3D) goto L15;
                                }
                                if (TrancheH3D == 1)
                                {
                                    if (epu[i, 5] < Longbas3D | epu[i, 5] > Longhaut3D) goto L15;
                                }
                                if (TrancheV3D == 1)
                                {
                                    if (epu[i, 6] < Niveaub3D | epu[i, 6] > Niveauh3D) goto L15;
                                }
                                this.ii = 1;
                                finAxy = axy1;
                                for (; ii <= finAxy; ii += 1)
                                {
                                    if (i == axy[ii, 6])
                                    {
                                        if (axy[ii, 1] > BGx & axy[ii, 1] < HDx & axy[ii, 2] < BGy & axy[ii, 2] > HDy) modifligne();
                                    }
                                }
                            }
                            // In either-end mode each end has its own if statement, so modifligne
                            // runs zero, one or two times for the row. Example: first end inside
                            // and second outside gives exactly one call.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                            {
                                Xgpix = -XgmmL * rapixL;
                                Yhpix = YhmmL * rapixL;
                                Zx1 = (BGx - Xgpix) / rapixL;
                                Zy1 = -(BGy - Yhpix) / rapixL;
                                Zx2 = (HDx - Xgpix) / rapixL;
                                Zy2 = -(HDy - Yhpix) / rapixL;
                                // Without a longitudinal slice, only X and Z of each end are
                                // tested.
                                if (TrancheH == 0)
                                {
                                    if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2) modifligne();
                                    if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) modifligne();
                                }
                                else
                                {
                                    // Each end's Y is tested against the slice on its own. A line
                                    // crossing the slice can therefore still be handled through
                                    // the end that lies within it.
                                    if (epu[i, 2] > Longbas & epu[i, 2] < Longhaut)
                                    {
                                        if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2) modifligne();
                                    }
                                    if (epu[i, 5] > Longbas & epu[i, 5] < Longhaut)
                                    {
                                        if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) modifligne();
                                    }
                                }
                            }
                            // The cross-section either-end tests use Y and Z of each end, with the
                            // window converted through XgmmT, YhmmT and rapixT.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                            {
                                Xgpix = -XgmmT * rapixT;
                                Yhpix = YhmmT * rapixT;
                                Zx1 = (BGx - Xgpix) / rapixT;
                                Zy1 = -(BGy - Yhpix) / rapixT;
                                Zx2 = (HDx - Xgpix) / rapixT;
                                Zy2 = -(HDy - Yhpix) / rapixT;
                                if (TrancheT == 0)
                                {
                                    if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2) modifligne();
                                    if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) modifligne();
                                }
                                else
                                {
                                    // The X slice is applied to each end separately. Only an end
                                    // with X strictly between Largau and Lardroi is tested against
                                    // the window.
                                    if (epu[i, 1] > Largau & epu[i, 1] < Lardroi)
                                    {
                                        if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2) modifligne();
                                    }
                                    if (epu[i, 4] > Largau & epu[i, 4] < Lardroi)
                                    {
                                        if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) modifligne();
                                    }
                                }
                            }
                            // The plan either-end tests use X and Y of each end, one end at a
                            // time.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                            {
                                Xgpix = -XgmmP * rapixP;
                                Yhpix = YhmmP * rapixP;
                                Zx1 = (BGx - Xgpix) / rapixP;
                                Zy1 = -(BGy - Yhpix) / rapixP;
                                Zx2 = (HDx - Xgpix) / rapixP;
                                Zy2 = -(HDy - Yhpix) / rapixP;
                                if (TrancheV == 0)
                                {
                                    if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2) modifligne();
                                    if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2) modifligne();
                                }
                                else
                                {
                                    // The Z slice is applied to each end separately, with strict
                                    // limits.
                                    if (epu[i, 3] > Niveaub & epu[i, 3] < Niveauh)
                                    {
                                        if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2) modifligne();
                                    }
                                    if (epu[i, 6] > Niveaub & epu[i, 6] < Niveauh)
                                    {
                                        if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2) modifligne();
                                    }
                                }
                            }
                        }
                    // L15 closes the row. It is reached after the view tests or by goto from a
                    // failed 3D slab check, and the loop then moves on to the next row.
                    L15:; 
                    }
                }
            }
            // Erase pass. TypGlobe 10 and 241 set Effepu so that one end inside the window is
            // enough. Types 240 and 241 only act on lines whose epu[i,8] equals PlumeEnCours, and
            // they never erase points.
            if (TypGlobe == 9 | TypGlobe == 10 | TypGlobe == 11 | TypGlobe == 240 | TypGlobe == 241)
            {
                // Effepu is set afresh on every call. A value of 0 (types 9, 11 and 240) needs
                // both ends of a line inside, and 1 (types 10 and 241) needs one end. Type 11
                // never reaches the line tests.
                Effepu = 0;
                if (TypGlobe == 10 | TypGlobe == 241) Effepu = 1;
                // Each erasure changes epu and epu1, so after every erasure the scan starts again
                // from row 1 instead of going on with stale indices. The cost is quadratic in the
                // number of elements erased. The loop ends only when a full pass finds nothing
                // left to erase.
                L17:
                this.i = 1;
                // finEpu is copied from epu1 again on every restart, so the loop bound follows any
                // change to the count made by the erase routines.
                finEpu = epu1;
                // With epu1 equal to 0, or once nothing in the window is left to erase, a pass
                // finishes without a goto and the erase phase ends.
                for (; i <= finEpu; i += 1)
                {
                    // Point rows are only erased for TypGlobe 9, 10 and 11. The `TypGlobe < 240`
                    // guard keeps the pen-filtered modes from erasing points.
                    if (epu[i, 7] == 0d & TypGlobe < 240)
                    {
                        // A point is judged by its one position, held in columns 1 to 3.
                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "3D", false) == 0)
                        {
                            // If the point lies outside any active slab, it goes to L30, the end
                            // of this row, without a window test.
                            if (TrancheT3D == 1)
                            {
                                if (epu[i, 1] < Largau3D | epu[i, 1] > Lardroi3D) goto L30;
                            }
                            if (TrancheH3D == 1)
                            {
                                if (epu[i, 2] < Longbas3D | epu[i, 2] > Longhaut3D) goto L30;
                            }
                            if (TrancheV3D == 1)
                            {
                                if (epu[i, 3] < Niveaub3D | epu[i, 3] > Niveauh3D) goto L30;
                            }
                            // In 3D a point counts as inside as soon as one of its projections
                            // lies inside the pixel window.
                            this.ii = 1;
                            finAxy = axy1;
                            for (; ii <= finAxy; ii += 1)
                            {
                                if (i == axy[ii, 6])
                                {
                                    if (axy[ii, 1] > BGx & axy[ii, 1] < HDx & axy[ii, 2] < BGy & axy[ii, 2] > HDy)
                                    {
                                        // In the 3D view epure is called after the erasure. The 2D
                                        // branches below do not call it before restarting.
                                        modifpour3D2();
                                        epure();
                                        // goto L17 leaves this inner scan and the row loop at
                                        // once, so no later row is tested with indices that the
                                        // erasure may have shifted.
                                        goto L17;
                                    }
                                }
                            }
                        }
                        // The 2D views test the stored coordinates directly, after converting the
                        // window to drawing units. They do not use axy.
                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                        {
                            Xgpix = -XgmmL * rapixL;
                            Yhpix = YhmmL * rapixL;
                            Zx1 = (BGx - Xgpix) / rapixL;
                            Zy1 = -(BGy - Yhpix) / rapixL;
                            Zx2 = (HDx - Xgpix) / rapixL;
                            Zy2 = -(HDy - Yhpix) / rapixL;
                            // With TrancheH 0, the point's X and Z alone decide.
                            if (TrancheH == 0)
                            {
                                if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                {
                                    modifpour3D2();
                                    // The restart follows the erasure at once, and the rest of
                                    // this row's tests are skipped.
                                    goto L17;
                                }
                            }
                            else
                            {
                                // The point's Y must lie strictly between Longbas and Longhaut.
                                if (epu[i, 2] > Longbas & epu[i, 2] < Longhaut)
                                {
                                    if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                    {
                                        modifpour3D2();
                                        goto L17;
                                    }
                                }
                            }
                        }
                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                        {
                            Xgpix = -XgmmT * rapixT;
                            Yhpix = YhmmT * rapixT;
                            Zx1 = (BGx - Xgpix) / rapixT;
                            Zy1 = -(BGy - Yhpix) / rapixT;
                            Zx2 = (HDx - Xgpix) / rapixT;
                            Zy2 = -(HDy - Yhpix) / rapixT;
                            // The cross-section test uses Y and Z. With TrancheT set, X must first
                            // lie strictly between Largau and Lardroi.
                            if (TrancheT == 0)
                            {
                                if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                {
                                    modifpour3D2();
                                    goto L17;
                                }
                            }
                            else
                            {
                                if (epu[i, 1] > Largau & epu[i, 1] < Lardroi)
                                {
                                    if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                    {
                                        modifpour3D2();
                                        goto L17;
                                    }
                                }
                            }
                        }
                        // The plan test uses X and Y. With TrancheV set, Z must first lie strictly
                        // between Niveaub and Niveauh.
                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                        {
                            Xgpix = -XgmmP * rapixP;
                            Yhpix = YhmmP * rapixP;
                            Zx1 = (BGx - Xgpix) / rapixP;
                            Zy1 = -(BGy - Yhpix) / rapixP;
                            Zx2 = (HDx - Xgpix) / rapixP;
                            Zy2 = -(HDy - Yhpix) / rapixP;
                            if (TrancheV == 0)
                            {
                                if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                {
                                    modifpour3D2();
                                    goto L17;
                                }
                            }
                            else
                            {
                                if (epu[i, 3] > Niveaub & epu[i, 3] < Niveauh)
                                {
                                    if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                    {
                                        modifpour3D2();
                                        goto L17;
                                    }
                                }
                            }
                        }
                    }
                    // Type 11 stops after the point test above, so it erases points only and never
                    // lines.
                    if (TypGlobe == 9 | TypGlobe == 10 | TypGlobe == 240 | TypGlobe == 241)
                    {
                        // Only line rows (column 7 equal to 1 or 2) reach the tests below, so a
                        // point row passes through this if without effect.
                        if (epu[i, 7] == 1d | epu[i, 7] == 2d)
                        {
                            if (TypGlobe == 240 | TypGlobe == 241)
                            {
                                // Pen filter for 240 and 241: a line drawn with a different pen is
                                // skipped whole.
                                if (!(epu[i, 8] == PlumeEnCours)) goto L30;
                            }
                            // Effepu 0 (types 9 and 240) erases a line only when both ends are
                            // inside. The else branch handles types 10 and 241.
                            if (Effepu == 0)
                            {
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "3D", false) == 0)
                                {
                                    // Both ends must be inside every active slab, limits included.
                                    // One end outside sends the row to L30 without erasing it.
                                    if (TrancheT3D == 1)
                                    {
                                        if (epu[i, 1] < Largau3D | epu[i, 1] > Lardroi3D) goto L30;
                                        if (epu[i, 4] < Largau3D | epu[i, 4] > Lardroi3D) goto L30;
                                    }
                                    if (TrancheH3D == 1)
                                    {
                                        if (epu[i, 2] < Longbas3D | epu[i, 2] > Longhaut3D) goto L30;
                                        if (epu[i, 5] < Longbas3D | epu[i, 5] > Longhaut3D) goto L30;
                                    }
                                    if (TrancheV3D == 1)
                                    {
                                        if (epu[i, 3] < Niveaub3D | epu[i, 3] > Niveauh3D) goto L30;
                                        if (epu[i, 6] < Niveaub3D | epu[i, 6] > Niveauh3D) goto L30;
                                    }
                                    // First a projection of row i inside the window is found, then
                                    // a later one. Only a pair of them erases the line.
                                    this.ii = 1;
                                    finAxy = axy1;
                                    for (; ii <= finAxy; ii += 1)
                                    {
                                        if (i == axy[ii, 6])
                                        {
                                            // This is the outer match, a first projection of row i
                                            // inside the window. The inner scan then looks for a
                                            // second one.
                                            if (axy[ii, 1] > BGx & axy[ii, 1] < HDx & axy[ii, 2] < BGy & axy[ii, 2] > HDy)
                                            {
                                                // As in the attribute pass, both projected ends of
                                                // the line must be in the window before the 3D view
                                                // erases it.
                                                this.iii = checked(ii + 1);
                                                // The pair scan starts after ii, and the first pair
                                                // found ends everything with goto L17. Each restart
                                                // therefore erases at most one line.
                                                finAxy2 = axy1;
                                                for (; iii <= finAxy2; iii += 1)
                                                {
                                                    if (i == axy[iii, 6])
                                                    {

                                                        if (axy[iii, 1] > BGx & axy[iii, 1] < HDx & axy[iii, 2] < BGy & axy[iii, 2] > HDy)
                                                        {
                                                            modifpour3D2();
                                                            epure();
                                                            // The goto leaves both nested scans and the row
                                                            // loop, and the whole table is scanned again from
                                                            // row 1.
                                                            goto L17;
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                                // Both-ends erase in the longitudinal view: X and Z of both ends
                                // must be strictly inside the converted window.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                                {
                                    Xgpix = -XgmmL * rapixL;
                                    Yhpix = YhmmL * rapixL;
                                    Zx1 = (BGx - Xgpix) / rapixL;
                                    Zy1 = -(BGy - Yhpix) / rapixL;
                                    Zx2 = (HDx - Xgpix) / rapixL;
                                    Zy2 = -(HDy - Yhpix) / rapixL;
                                    // With TrancheH 0, Y is not tested for either end.
                                    if (TrancheH == 0)
                                    {
                                        if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                        {
                                            if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                            {
                                                modifpour3D2();
                                                goto L17;
                                            }
                                        }
                                    }
                                    else
                                    {
                                        // With a slice, Y of both ends must also lie strictly
                                        // inside Longbas..Longhaut.
                                        if (epu[i, 2] > Longbas & epu[i, 2] < Longhaut & epu[i, 5] > Longbas & epu[i, 5] < Longhaut)
                                        {
                                            if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                            {
                                                if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                                {
                                                    modifpour3D2();
                                                    goto L17;
                                                }
                                            }
                                        }
                                    }
                                }
                                // The cross-section both-ends erase tests Y and Z of both ends.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                                {
                                    Xgpix = -XgmmT * rapixT;
                                    Yhpix = YhmmT * rapixT;
                                    Zx1 = (BGx - Xgpix) / rapixT;
                                    Zy1 = -(BGy - Yhpix) / rapixT;
                                    Zx2 = (HDx - Xgpix) / rapixT;
                                    Zy2 = -(HDy - Yhpix) / rapixT;
                                    if (TrancheT == 0)
                                    {
                                        if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                        {
                                            if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                            {
                                                modifpour3D2();
                                                goto L17;
                                            }
                                        }
                                    }
                                    else
                                    {
                                        // X of both ends must lie strictly between Largau and
                                        // Lardroi.
                                        if (epu[i, 1] > Largau & epu[i, 1] < Lardroi & epu[i, 4] > Largau & epu[i, 4] < Lardroi)
                                        {
                                            if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                            {
                                                if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                                {
                                                    modifpour3D2();
                                                    goto L17;
                                                }
                                            }
                                        }
                                    }
                                }
                                // The plan both-ends erase tests X and Y of both ends.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                                {
                                    Xgpix = -XgmmP * rapixP;
                                    Yhpix = YhmmP * rapixP;
                                    Zx1 = (BGx - Xgpix) / rapixP;
                                    Zy1 = -(BGy - Yhpix) / rapixP;
                                    Zx2 = (HDx - Xgpix) / rapixP;
                                    Zy2 = -(HDy - Yhpix) / rapixP;
                                    if (TrancheV == 0)
                                    {
                                        if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                        {
                                            if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2)
                                            {
                                                modifpour3D2();
                                                goto L17;
                                            }
                                        }
                                    }
                                    else
                                    {
                                        // Z of both ends must lie strictly between Niveaub and
                                        // Niveauh.
                                        if (epu[i, 3] > Niveaub & epu[i, 3] < Niveauh & epu[i, 6] > Niveaub & epu[i, 6] < Niveauh)
                                        {
                                            if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                            {
                                                if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2)
                                                {
                                                    modifpour3D2();
                                                    goto L17;
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            else
                            {
                                // Either-end erase. The first end that is found inside erases the
                                // line and restarts the scan, so the second end is never examined
                                // for that row.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "3D", false) == 0)
                                {
                                    // The slab checks here look at the first end only. Failing one
                                    // of them jumps to L27, where the second end is tried.
                                    if (TrancheT3D == 1)
                                    {
                                        if (epu[i, 1] < Largau3D | epu[i, 1] > Lardroi3D) goto L27;
                                    }
                                    if (TrancheH3D == 1)
                                    {
                                        if (epu[i, 2] < Longbas3D | epu[i, 2] > Longhaut3D) goto L27;
                                    }
                                    if (TrancheV3D == 1)
                                    {
                                        if (epu[i, 3] < Niveaub3D | epu[i, 3] > Niveauh3D) goto L27;
                                    }
                                    // Projections are matched by row number, so any projection of
                                    // row i inside the window erases the line.
                                    this.ii = 1;
                                    finAxy = axy1;
                                    for (; ii <= finAxy; ii += 1)
                                    {
                                        if (i == axy[ii, 6])
                                        {
                                            if (axy[ii, 1] > BGx & axy[ii, 1] < HDx & axy[ii, 2] < BGy & axy[ii, 2] > HDy)
                                            {
                                                modifpour3D2();
                                                epure();
                                                // The restart happens even though the second end of
                                                // this row was never examined.
                                                goto L17;
                                            }
                                        }
                                    }
                                    // Reached when the first end is outside the 3D slab. The
                                    // second end is then tested on its own.
                                    L27:
                                    if (TrancheT3D == 1)
                                    {
                                        // If the second end is outside any active slab, the line
                                        // stays in place and the row ends at L30.
                                        if (epu[i, 4] < Largau3D | epu[i, 4] > Lardroi3D) goto L30;
                                    }
                                    if (TrancheH3D == 1)
                                    {
                                        if (epu[i, 5] < Longbas3D | epu[i, 5] > Longhaut3D) goto L30;
                                    }
                                    if (TrancheV3D == 1)
                                    {
                                        if (epu[i, 6] < Niveaub3D | epu[i, 6] > Niveauh3D) goto L30;
                                    }
                                    // Like the first scan, the second end's scan matches
                                    // projections by row number alone.
                                    this.ii = 1;
                                    finAxy = axy1;
                                    for (; ii <= finAxy; ii += 1)
                                    {
                                        if (i == axy[ii, 6])
                                        {
                                            if (axy[ii, 1] > BGx & axy[ii, 1] < HDx & axy[ii, 2] < BGy & axy[ii, 2] > HDy)
                                            {
                                                modifpour3D2();
                                                epure();
                                                goto L17;
                                            }
                                        }
                                    }
                                }
                                // Longitudinal either-end erase: the first end is tested before
                                // the second. A hit on the first end erases the line and restarts,
                                // so the second test runs only when the first end is outside.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                                {
                                    Xgpix = -XgmmL * rapixL;
                                    Yhpix = YhmmL * rapixL;
                                    Zx1 = (BGx - Xgpix) / rapixL;
                                    Zy1 = -(BGy - Yhpix) / rapixL;
                                    Zx2 = (HDx - Xgpix) / rapixL;
                                    Zy2 = -(HDy - Yhpix) / rapixL;
                                    if (TrancheH == 0)
                                    {
                                        if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                        {
                                            modifpour3D2();
                                            goto L17;
                                        }
                                        if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                        {
                                            modifpour3D2();
                                            goto L17;
                                        }
                                    }
                                    else
                                    {
                                        // With a slice, each end is tried only if its own Y lies
                                        // strictly inside Longbas..Longhaut.
                                        if (epu[i, 2] > Longbas & epu[i, 2] < Longhaut)
                                        {
                                            if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                            {
                                                modifpour3D2();
                                                goto L17;
                                            }
                                        }
                                        if (epu[i, 5] > Longbas & epu[i, 5] < Longhaut)
                                        {
                                            if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                            {
                                                modifpour3D2();
                                                goto L17;
                                            }
                                        }
                                    }
                                }
                                // Cross-section either-end erase, testing Y and Z of each end in
                                // turn.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                                {
                                    Xgpix = -XgmmT * rapixT;
                                    Yhpix = YhmmT * rapixT;
                                    Zx1 = (BGx - Xgpix) / rapixT;
                                    Zy1 = -(BGy - Yhpix) / rapixT;
                                    Zx2 = (HDx - Xgpix) / rapixT;
                                    Zy2 = -(HDy - Yhpix) / rapixT;
                                    if (TrancheT == 0)
                                    {
                                        if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                        {
                                            modifpour3D2();
                                            goto L17;
                                        }
                                        if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                        {
                                            modifpour3D2();
                                            goto L17;
                                        }
                                    }
                                    else
                                    {
                                        // Each end is tried only if its own X lies strictly
                                        // between Largau and Lardroi.
                                        if (epu[i, 1] > Largau & epu[i, 1] < Lardroi)
                                        {
                                            if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                            {
                                                modifpour3D2();
                                                goto L17;
                                            }
                                        }
                                        if (epu[i, 4] > Largau & epu[i, 4] < Lardroi)
                                        {
                                            if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                            {
                                                modifpour3D2();
                                                goto L17;
                                            }
                                        }
                                    }
                                }
                                // Plan either-end erase, testing X and Y of each end in turn.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                                {
                                    Xgpix = -XgmmP * rapixP;
                                    Yhpix = YhmmP * rapixP;
                                    Zx1 = (BGx - Xgpix) / rapixP;
                                    Zy1 = -(BGy - Yhpix) / rapixP;
                                    Zx2 = (HDx - Xgpix) / rapixP;
                                    Zy2 = -(HDy - Yhpix) / rapixP;
                                    if (TrancheV == 0)
                                    {
                                        if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                        {
                                            modifpour3D2();
                                            goto L17;
                                        }
                                        if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2)
                                        {
                                            modifpour3D2();
                                            goto L17;
                                        }
                                    }
                                    else
                                    {
                                        // Each end is tried only if its own Z lies strictly
                                        // between Niveaub and Niveauh.
                                        if (epu[i, 3] > Niveaub & epu[i, 3] < Niveauh)
                                        {
                                            if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                            {
                                                modifpour3D2();
                                                goto L17;
                                            }
                                        }
                                        if (epu[i, 6] > Niveaub & epu[i, 6] < Niveauh)
                                        {
                                            if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2)
                                            {
                                                modifpour3D2();
                                                goto L17;
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                // L30 ends one row of the erase scan. Reaching it means this row was not erased in
                // the current round.
                L30:;
                }
            }
            // Move, copy and collect pass. 12 (move points only) and 100 (collect points) set
            // Pointseul, so no lines are processed. 14 sets Depepur, so lines move by either end.
            // 13 moves whole lines and may mirror them.
            if (TypGlobe == 12 | TypGlobe == 13 | TypGlobe == 14 | TypGlobe == 100)
            {
                // Depepur and Pointseul are set afresh on every call. Pointseul only limits the
                // epu line tests. The polygon, outline, dimension and Pex passes below run for
                // every type in this block, subject only to their own conditions.
                Depepur = 0;
                Pointseul = 0;
                if (TypGlobe == 14) Depepur = 1;
                // Type 14 is the only type with Depepur 1. Pointseul is 1 for types 12 and 100 and
                // 0 for types 13 and 14.
                if (TypGlobe == 12 | TypGlobe == 100) Pointseul = 1;
                // Copy mode remembers the counts of epu and Pex at the first copy. Copies are
                // appended past those counts, and a later copy starts again from the same base
                // instead of copying earlier copies.
                if (Deplacopie == 1)
                {
                    // On the first copy, Epucop takes the current epu count. Once it is non-zero
                    // it is kept, and epu1sos is set from it instead.
                    if (Epucop == 0) Epucop = epu1; else
                    {
                        epu1sos = Epucop;
                    }
                    // Pex1cop follows the same rule for the Pex count, and Pex1sos is set from it
                    // on later copies.
                    if (Pex1cop == 0) Pex1cop = Pex1; else
                    {
                        Pex1sos = Pex1cop;
                    }
                }
                // The displacement is read from the three spinners once, in drawing units, and is
                // applied to every kind of element below.
                Deplx = System.Convert.ToDouble(NumericUpDown3.Value);
                // NumericUpDown3, 4 and 5 give the X, Y and Z offsets, converted from decimal to
                // double.
                Deply = System.Convert.ToDouble(NumericUpDown4.Value);
                Deplz = System.Convert.ToDouble(NumericUpDown5.Value);
                // Ex1, Ey1 and Ez1 carry the same offsets. They are what the polygon and outline
                // moves below add to each coordinate.
                Ex1 = Deplx;
                Ey1 = Deply;
                Ez1 = Deplz;
                // Types 12, 14 and 100 skip both the mirror flags and the repeat guard, so they
                // can apply the same offset twice in a row.
                if (TypGlobe == 13)
                {
                    // The mirror flags are only ever set here, never cleared, so once they are set
                    // they stay set until other code resets them.
                    if (CheckBox53.Checked) MirX = 1;
                    if (CheckBox54.Checked) MirY = 1;
                    if (CheckBox55.Checked) MirZ = 1;
                    // Refuses to apply the same offset twice in a row for type 13, and returns
                    // before anything is modified. The check is exact floating-point equality with
                    // the previous offset.
                    if (Deplx == FaitDeplx & Deply == FaitDeply & Deplz == FaitDeplz)
                    {
                        // The user sees the message with an OK button only. Returning here skips
                        // regenere and leaves TypGlobe set, and any mirror flag set just above
                        // stays set.
                        Microsoft.VisualBasic.Interaction.MsgBox(("Cette nouvelle position à déjà été faite... changer les valeurs ou sortir."), Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
                        // Focus returns to the X offset spinner with the first 10 characters of
                        // its text selected, so a new value can be typed straight over the old
                        // one.
                        NumericUpDown3.Focus();
                        NumericUpDown3.Select(0, 10);
                        // This return leaves all element tables unchanged, because nothing in the
                        // move pass has run yet.
                        return;
                    }
                    // The offsets are saved only after the guard passes. Example: moving by (5, 0,
                    // 0) and then again by (5, 0, 0) shows the message the second time. (5, 0, 1)
                    // is accepted and becomes the new value to compare with.
                    FaitDeplx = Deplx;
                    FaitDeply = Deply;
                    FaitDeplz = Deplz;
                }
                // Polygons are only moved in move mode, never copied. The record layout in Polyg
                // is read as: a vertex count q at Nq, 9 more header slots, then exactly 20 vertex
                // slots of 3 values each, whatever q is. That makes each record 1 + 9 + 60 = 70
                // values. Only the first q vertices are tested.
                if (Deplacopie == 0)
                {
                    // Nq indexes the flat Polyg array from 1 and is never reset inside the loop.
                    // Each record's walk leaves it on the next record's count slot.
                    Nq = 1;
                    // Ni1 only counts records; Nq does all the addressing.
                    this.Ni1 = 1;
                    // Polyg1 is the number of polygon records. With 0 the record loop does not
                    // run.
                    finPolyg = Polyg1;
                    for (; Ni1 <= finPolyg; Ni1 += 1)
                    {
                        // q is read from the record's first slot and limits which of the 20 vertex
                        // slots are tested.
                        q = Polyg[Nq];
                        // After this step Nq sits on the last header slot, so the current vertex
                        // is always read at Nq + 1, Nq + 2 and Nq + 3.
                        Nq = checked(Nq + 9);
                        // Nj1 counts the vertex slots from 1 to 20. The do-while runs its body
                        // exactly 20 times, since Nj1 starts at 1.
                        Nj1 = 1;
                        do
                        {
                            // RodX2, RodY2 and RodZ2 are rounded copies of the vertex, and none of
                            // the window tests below use them.
                            RodX2 = System.Math.Round(Polyg[checked(Nq + 1)], 0);
                            RodY2 = System.Math.Round(Polyg[checked(Nq + 2)], 0);
                            RodZ2 = System.Math.Round(Polyg[checked(Nq + 3)], 0);
                            // Example: with q = 4, slots 1 to 4 are tested and may be moved, while
                            // slots 5 to 20 are only stepped over. A q above 20 still tests only
                            // the 20 slots.
                            if (Nj1 <= q)
                            {
                                // Polygon vertices are only moved in PLAN, LONG and TRANS views.
                                // In the 3D view this pass does nothing.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                                {
                                    // The plan window is converted again for each vertex, with the
                                    // same formula as the element passes.
                                    Xgpix = -XgmmP * rapixP;
                                    Yhpix = YhmmP * rapixP;
                                    Zx1 = (BGx - Xgpix) / rapixP;
                                    Zy1 = -(BGy - Yhpix) / rapixP;
                                    Zx2 = (HDx - Xgpix) / rapixP;
                                    Zy2 = -(HDy - Yhpix) / rapixP;
                                    // TrancheV 0 means the vertex Z is not tested.
                                    if (TrancheV == 0)
                                    {
                                        // Polyg[Nq+1..Nq+3] is the vertex X, Y, Z. All three axes
                                        // are shifted, even though only two of them are visible in
                                        // this view.
                                        if (Polyg[Nq + 1] > Zx1 & Polyg[Nq + 1] < Zx2 & Polyg[Nq + 2] > Zy1 & Polyg[Nq + 2] < Zy2)
                                        {
                                            // The vertex is shifted in place by Ex1, Ey1 and Ez1.
                                            // The record's count and header slots are not written
                                            // by this method.
                                            Polyg[Nq + 1] = Polyg[Nq + 1] + Ex1;
                                            Polyg[Nq + 2] = Polyg[Nq + 2] + Ey1;
                                            Polyg[Nq + 3] = Polyg[Nq + 3] + Ez1;
                                        }
                                    }
                                    else
                                    {
                                        // With a level slice, the vertex Z must lie strictly
                                        // between Niveaub and Niveauh.
                                        if (Polyg[Nq + 3] > Niveaub & Polyg[Nq + 3] < Niveauh)
                                        {
                                            if (Polyg[Nq + 1] > Zx1 & Polyg[Nq + 1] < Zx2 & Polyg[Nq + 2] > Zy1 & Polyg[Nq + 2] < Zy2)
                                            {
                                                Polyg[Nq + 1] = Polyg[Nq + 1] + Ex1;
                                                Polyg[Nq + 2] = Polyg[Nq + 2] + Ey1;
                                                Polyg[Nq + 3] = Polyg[Nq + 3] + Ez1;
                                            }
                                        }
                                    }
                                }
                                // In the longitudinal view, vertices are tested by X and Z, at Nq
                                // + 1 and Nq + 3.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                                {
                                    Xgpix = -XgmmL * rapixL;
                                    Yhpix = YhmmL * rapixL;
                                    Zx1 = (BGx - Xgpix) / rapixL;
                                    Zy1 = -(BGy - Yhpix) / rapixL;
                                    Zx2 = (HDx - Xgpix) / rapixL;
                                    Zy2 = -(HDy - Yhpix) / rapixL;
                                    if (TrancheH == 0)
                                    {
                                        if (Polyg[Nq + 1] > Zx1 & Polyg[Nq + 1] < Zx2 & Polyg[Nq + 3] > Zy1 & Polyg[Nq + 3] < Zy2)
                                        {
                                            Polyg[Nq + 1] = Polyg[Nq + 1] + Ex1;
                                            Polyg[Nq + 2] = Polyg[Nq + 2] + Ey1;
                                            Polyg[Nq + 3] = Polyg[Nq + 3] + Ez1;
                                        }
                                    }
                                    else
                                    {
                                        // With a longitudinal slice, the vertex Y at Nq + 2 must
                                        // lie strictly between Longbas and Longhaut.
                                        if (Polyg[Nq + 2] > Longbas & Polyg[Nq + 2] < Longhaut)
                                        {
                                            if (Polyg[Nq + 1] > Zx1 & Polyg[Nq + 1] < Zx2 & Polyg[Nq + 3] > Zy1 & Polyg[Nq + 3] < Zy2)
                                            {
                                                Polyg[Nq + 1] = Polyg[Nq + 1] + Ex1;
                                                Polyg[Nq + 2] = Polyg[Nq + 2] + Ey1;
                                                Polyg[Nq + 3] = Polyg[Nq + 3] + Ez1;
                                            }
                                        }
                                    }
                                }
                                // In the cross-section view, vertices are tested by Y and Z, at Nq
                                // + 2 and Nq + 3.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                                {
                                    Xgpix = -XgmmT * rapixT;
                                    Yhpix = YhmmT * rapixT;
                                    Zx1 = (BGx - Xgpix) / rapixT;
                                    Zy1 = -(BGy - Yhpix) / rapixT;
                                    Zx2 = (HDx - Xgpix) / rapixT;
                                    Zy2 = -(HDy - Yhpix) / rapixT;
                                    if (TrancheT == 0)
                                    {
                                        if (Polyg[Nq + 2] > Zx1 & Polyg[Nq + 2] < Zx2 & Polyg[Nq + 3] > Zy1 & Polyg[Nq + 3] < Zy2)
                                        {
                                            Polyg[Nq + 1] = Polyg[Nq + 1] + Ex1;
                                            Polyg[Nq + 2] = Polyg[Nq + 2] + Ey1;
                                            Polyg[Nq + 3] = Polyg[Nq + 3] + Ez1;
                                        }
                                    }
                                    else
                                    {
                                        // With a cross-section slice, the vertex X must lie
                                        // strictly between Largau and Lardroi.
                                        if (Polyg[Nq + 1] > Largau & Polyg[Nq + 1] < Lardroi)
                                        {
                                            if (Polyg[Nq + 2] > Zx1 & Polyg[Nq + 2] < Zx2 & Polyg[Nq + 3] > Zy1 & Polyg[Nq + 3] < Zy2)
                                            {
                                                Polyg[Nq + 1] = Polyg[Nq + 1] + Ex1;
                                                Polyg[Nq + 2] = Polyg[Nq + 2] + Ey1;
                                                Polyg[Nq + 3] = Polyg[Nq + 3] + Ez1;
                                            }
                                        }
                                    }
                                }
                            }
                            // Moves on to the next vertex triple. All 20 slots are walked so that
                            // Nq lands on the next record.
                            Nq = checked(Nq + 3);
                            Nj1 = checked(Nj1 + 1);
                            
                        } while (Nj1 <= 20);
                        // After the header and 20 triples, Nq sits on the record's last slot, and
                        // one more step reaches the next count. Trace: a record whose count is at
                        // 1 gives Nq = 10 after the header, 10 + 60 = 70 after the vertices, and
                        // 71 for the next record.
                        Nq = checked(Nq + 1);
                    }
                }
                // Outlines (Peri) hold coordinates as strings. Column 20 is the point count, and
                // point j uses columns 21 + 3(j-1) to 23 + 3(j-1). Example: j = 2 gives columns
                // 24, 25 and 26.
                rapidOB = 0;
                // The outline row counter is the form field i again, reused after the polygon
                // pass.
                this.i = 1;
                // Nperi is the number of outline rows, visited from 1 up to and including Nperi.
                finPeri = Nperi;
                for (; i <= finPeri; i += 1)
                {
                    this.j = 1;
                    // Column 20 is text and is converted to an integer for the bound. A value that
                    // does not convert throws, and 0 or less gives no points for that row.
                    finPoints = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Peri[i, 20]);
                    for (; j <= finPoints; j += 1)
                    {
                        // An X equal to -1 marks an empty point slot, which is never moved. A real
                        // point whose X is exactly -1 would be skipped too.
                        if (!(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, checked(20 + j * 3 - 3 + 1)]) == -1d))
                        {
                            // x, y and z are parsed once for the tests. Each write below parses
                            // the stored string again and adds the offset to it.
                            x = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, checked(20 + j * 3 - 3 + 1)]);
                            y = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, checked(20 + j * 3 - 3 + 2)]);
                            z = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, checked(20 + j * 3 - 3 + 3)]);
                            // Outlines have no 3D branch, so they are not moved in the 3D view.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                            {
                                Xgpix = -XgmmP * rapixP;
                                Yhpix = YhmmP * rapixP;
                                Zx1 = (BGx - Xgpix) / rapixP;
                                Zy1 = -(BGy - Yhpix) / rapixP;
                                Zx2 = (HDx - Xgpix) / rapixP;
                                Zy2 = -(HDy - Yhpix) / rapixP;
                                // Without a level slice, the plan view tests each outline point by
                                // X and Y.
                                if (TrancheV == 0)
                                {
                                    if (x > Zx1 & x < Zx2 & y > Zy1 & y < Zy2)
                                    {
                                        checked
                                        {
                                            // Each coordinate is parsed, shifted and stored back
                                            // as a string, so a value that does not convert to a
                                            // double throws here.
                                            Peri[i, 20 + j * 3 - 3 + 1] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 1]) + Ex1);
                                        }
                                        // Y and Z are shifted as well as X, so the whole point
                                        // moves by the three-axis offset even though the plan test
                                        // used only X and Y.
                                        checked
                                        {
                                            Peri[i, 20 + j * 3 - 3 + 2] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 2]) + Ey1);
                                        }
                                        checked
                                        {
                                            Peri[i, 20 + j * 3 - 3 + 3] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 3]) + Ez1);
                                        }
                                    }
                                }
                                else
                                {
                                    // With a level slice, the point's Z must lie strictly between
                                    // Niveaub and Niveauh.
                                    if (z > Niveaub & z < Niveauh)
                                    {
                                        if (x > Zx1 & x < Zx2 & y > Zy1 & y < Zy2)
                                        {
                                            checked
                                            {
                                                Peri[i, 20 + j * 3 - 3 + 1] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 1]) + Ex1);
                                            }
                                            checked
                                            {
                                                Peri[i, 20 + j * 3 - 3 + 2] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 2]) + Ey1);
                                            }
                                            checked
                                            {
                                                Peri[i, 20 + j * 3 - 3 + 3] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 3]) + Ez1);
                                            }
                                        }
                                    }
                                }
                            }
                            // In the longitudinal view, outline points are tested by X and Z.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                            {
                                Xgpix = -XgmmL * rapixL;
                                Yhpix = YhmmL * rapixL;
                                Zx1 = (BGx - Xgpix) / rapixL;
                                Zy1 = -(BGy - Yhpix) / rapixL;
                                Zx2 = (HDx - Xgpix) / rapixL;
                                Zy2 = -(HDy - Yhpix) / rapixL;
                                if (TrancheH == 0)
                                {
                                    if (x > Zx1 & x < Zx2 & z > Zy1 & z < Zy2)
                                    {
                                        checked
                                        {
                                            Peri[i, 20 + j * 3 - 3 + 1] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 1]) + Ex1);
                                        }
                                        checked
                                        {
                                            Peri[i, 20 + j * 3 - 3 + 2] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 2]) + Ey1);
                                        }
                                        checked
                                        {
                                            Peri[i, 20 + j * 3 - 3 + 3] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 3]) + Ez1);
                                        }
                                    }
                                }
                                else
                                {
                                    // With a longitudinal slice, Y must lie strictly between
                                    // Longbas and Longhaut.
                                    if (y > Longbas & y < Longhaut)
                                    {
                                        if (x > Zx1 & x < Zx2 & z > Zy1 & z < Zy2)
                                        {
                                            checked
                                            {
                                                Peri[i, 20 + j * 3 - 3 + 1] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 1]) + Ex1);
                                            }
                                            checked
                                            {
                                                Peri[i, 20 + j * 3 - 3 + 2] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 2]) + Ey1);
                                            }
                                            checked
                                            {
                                                Peri[i, 20 + j * 3 - 3 + 3] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 3]) + Ez1);
                                            }
                                        }
                                    }
                                }
                            }
                            // In the cross-section view, outline points are tested by Y and Z.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                            {
                                Xgpix = -XgmmT * rapixT;
                                Yhpix = YhmmT * rapixT;
                                Zx1 = (BGx - Xgpix) / rapixT;
                                Zy1 = -(BGy - Yhpix) / rapixT;
                                Zx2 = (HDx - Xgpix) / rapixT;
                                Zy2 = -(HDy - Yhpix) / rapixT;
                                if (TrancheT == 0)
                                {
                                    if (y > Zx1 & y < Zx2 & z > Zy1 & z < Zy2)
                                    {
                                        checked
                                        {
                                            Peri[i, 20 + j * 3 - 3 + 1] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 1]) + Ex1);
                                        }
                                        checked
                                        {
                                            Peri[i, 20 + j * 3 - 3 + 2] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 2]) + Ey1);
                                        }
                                        checked
                                        {
                                            Peri[i, 20 + j * 3 - 3 + 3] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 3]) + Ez1);
                                        }
                                    }
                                }
                                else
                                {
                                    // With a cross-section slice, X must lie strictly between
                                    // Largau and Lardroi.
                                    if (x > Largau & x < Lardroi)
                                    {
                                        if (y > Zx1 & y < Zx2 & z > Zy1 & z < Zy2)
                                        {
                                            checked
                                            {
                                                Peri[i, 20 + j * 3 - 3 + 1] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 1]) + Ex1);
                                            }
                                            checked
                                            {
                                                Peri[i, 20 + j * 3 - 3 + 2] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 2]) + Ey1);
                                            }
                                            checked
                                            {
                                                Peri[i, 20 + j * 3 - 3 + 3] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i, 20 + j * 3 - 3 + 3]) + Ez1);
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
                // Point pass over epu rows with column 7 equal to 0. A point inside the window is
                // moved by Element1 or copied by Copiepoint, which is only done when PointsVus is
                // 1. Type 100 collects the point instead.
                this.i = 1;
                // The bound is fixed before the loop. Any rows appended during this pass lie past
                // it, so they are not visited in this call.
                finEpu = epu1;
                for (; i <= finEpu; i += 1)
                {
                    // Point rows are handled first. The line part of the same iteration follows
                    // further down.
                    if (epu[i, 7] == 0d)
                    {
                        // In the 3D view, a point is selected when any projection of its row lies
                        // inside the pixel window, after the active slab checks.
                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "3D", false) == 0)
                        {
                            if (TrancheT3D == 1)
                            {
                                if (epu[i, 1] < Largau3D | epu[i, 1] > Lardroi3D) goto L64;
                            }
                            if (TrancheH3D == 1)
                            {
                                if (epu[i, 2] < Longbas3D | epu[i, 2] > Longhaut3D) goto L64;
                            }
                            if (TrancheV3D == 1)
                            {
                                if (epu[i, 3] < Niveaub3D | epu[i, 3] > Niveauh3D) goto L64;
                            }
                            this.ii = 1;
                            finAxy = axy1;
                            for (; ii <= finAxy; ii += 1)
                            {
                                if (i == axy[ii, 6])
                                {
                                    // Each matching projection triggers the action, with ii naming
                                    // that projection.
                                    if (axy[ii, 1] > BGx & axy[ii, 1] < HDx & axy[ii, 2] < BGy & axy[ii, 2] > HDy)
                                    {
                                        // Type 100 adds the point to the collection in TopCla1
                                        // instead of moving or copying it.
                                        if (TypGlobe == 100)
                                        {
                                            this.Itop = 1;
                                            // TopCon2 is not reset in this method. Points
                                            // collected by earlier type 100 calls stay in TopCla1
                                            // and take part in the duplicate test.
                                            finTop = TopCon2;
                                            // The duplicate search covers every collected point.
                                            // The first exact match ends it.
                                            for (; Itop <= finTop; Itop += 1)
                                            {
                                                // Type 100 keeps TopCla1 free of duplicates by exact
                                                // X, Y and Z match. The point is not added if it is
                                                // already there, and L64 also skips the rest of this
                                                // row.
                                                if (TopCla1[Itop, 1] == epu[i, 1] & TopCla1[Itop, 2] == epu[i, 2] & TopCla1[Itop, 3] == epu[i, 3]) goto L64;
                                            }
                                            // The row count TopCon2 grows without any bound check
                                            // against the size of TopCla1.
                                            TopCon2 = checked(TopCon2 + 1);
                                            // Columns 1 to 3 of TopCla1 receive the point's X, Y
                                            // and Z.
                                            TopCla1[TopCon2, 1] = epu[i, 1];
                                            TopCla1[TopCon2, 2] = epu[i, 2];
                                            TopCla1[TopCon2, 3] = epu[i, 3];
                                        }
                                        else
                                        {
                                            // With Deplacopie 0, Element1 is called for the point
                                            // row. In copy mode the point is copied only while
                                            // PointsVus is 1; otherwise it is left as it is.
                                            if (Deplacopie == 0) Element1(); else
                                            {
                                                if (PointsVus == 1) Copiepoint();
                                            }
                                        }
                                    }
                                }
                            }
                        }
                        // Longitudinal point test by X and Z, with the optional Y slice.
                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                        {
                            Xgpix = -XgmmL * rapixL;
                            Yhpix = YhmmL * rapixL;
                            Zx1 = (BGx - Xgpix) / rapixL;
                            Zy1 = -(BGy - Yhpix) / rapixL;
                            Zx2 = (HDx - Xgpix) / rapixL;
                            Zy2 = -(HDy - Yhpix) / rapixL;
                            if (TrancheH == 0)
                            {
                                if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                {
                                    if (TypGlobe == 100)
                                    {
                                        this.Itop = 1;
                                        finTop = TopCon2;
                                        for (; Itop <= finTop; Itop += 1)
                                        {
                                            // A point already collected with exactly the same X, Y
                                            // and Z ends the row at L64.
                                            if (TopCla1[Itop, 1] == epu[i, 1] & TopCla1[Itop, 2] == epu[i, 2] & TopCla1[Itop, 3] == epu[i, 3]) goto L64;
                                        }
                                        // TopCon2 grows by one for each new distinct point, and
                                        // the new value is the row the point is written to.
                                        TopCon2 = checked(TopCon2 + 1);
                                        TopCla1[TopCon2, 1] = epu[i, 1];
                                        TopCla1[TopCon2, 2] = epu[i, 2];
                                        TopCla1[TopCon2, 3] = epu[i, 3];
                                    }
                                    else
                                    {
                                        if (Deplacopie == 0) Element1(); else
                                        {
                                            if (PointsVus == 1) Copiepoint();
                                        }
                                    }
                                }
                            }
                            else
                            {
                                if (epu[i, 2] > Longbas & epu[i, 2] < Longhaut)
                                {
                                    if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                    {
                                        if (TypGlobe == 100)
                                        {
                                            this.Itop = 1;
                                            finTop = TopCon2;
                                            for (; Itop <= finTop; Itop += 1)
                                            {
                                                if (TopCla1[Itop, 1] == epu[i, 1] & TopCla1[Itop, 2] == epu[i, 2] & TopCla1[Itop, 3] == epu[i, 3]) goto L64;
                                            }
                                            TopCon2 = checked(TopCon2 + 1);
                                            TopCla1[TopCon2, 1] = epu[i, 1];
                                            TopCla1[TopCon2, 2] = epu[i, 2];
                                            TopCla1[TopCon2, 3] = epu[i, 3];
                                        }
                                        else
                                        {
                                            if (Deplacopie == 0) Element1(); else
                                            {
                                                if (PointsVus == 1) Copiepoint();
                                            }
                                        }
                                    }
                                }
                            }
                        }
                        // Cross-section point test by Y and Z, with the optional X slice.
                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                        {
                            Xgpix = -XgmmT * rapixT;
                            Yhpix = YhmmT * rapixT;
                            Zx1 = (BGx - Xgpix) / rapixT;
                            Zy1 = -(BGy - Yhpix) / rapixT;
                            Zx2 = (HDx - Xgpix) / rapixT;
                            Zy2 = -(HDy - Yhpix) / rapixT;
                            if (TrancheT == 0)
                            {
                                if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                {
                                    if (TypGlobe == 100)
                                    {
                                        this.Itop = 1;
                                        finTop = TopCon2;
                                        for (; Itop <= finTop; Itop += 1)
                                        {
                                            if (TopCla1[Itop, 1] == epu[i, 1] & TopCla1[Itop, 2] == epu[i, 2] & TopCla1[Itop, 3] == epu[i, 3]) goto L64;
                                        }
                                        TopCon2 = checked(TopCon2 + 1);
                                        TopCla1[TopCon2, 1] = epu[i, 1];
                                        TopCla1[TopCon2, 2] = epu[i, 2];
                                        TopCla1[TopCon2, 3] = epu[i, 3];
                                    }
                                    else
                                    {
                                        if (Deplacopie == 0) Element1(); else
                                        {
                                            if (PointsVus == 1) Copiepoint();
                                        }
                                    }
                                }
                            }
                            else
                            {
                                if (epu[i, 1] > Largau & epu[i, 1] < Lardroi)
                                {
                                    if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                    {
                                        if (TypGlobe == 100)
                                        {
                                            this.Itop = 1;
                                            finTop = TopCon2;
                                            for (; Itop <= finTop; Itop += 1)
                                            {
                                                if (TopCla1[Itop, 1] == epu[i, 1] & TopCla1[Itop, 2] == epu[i, 2] & TopCla1[Itop, 3] == epu[i, 3]) goto L64;
                                            }
                                            TopCon2 = checked(TopCon2 + 1);
                                            TopCla1[TopCon2, 1] = epu[i, 1];
                                            TopCla1[TopCon2, 2] = epu[i, 2];
                                            TopCla1[TopCon2, 3] = epu[i, 3];
                                        }
                                        else
                                        {
                                            if (Deplacopie == 0) Element1(); else
                                            {
                                                if (PointsVus == 1) Copiepoint();
                                            }
                                        }
                                    }
                                }
                            }
                        }
                        // Plan point test by X and Y, with the optional Z slice.
                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                        {
                            Xgpix = -XgmmP * rapixP;
                            Yhpix = YhmmP * rapixP;
                            Zx1 = (BGx - Xgpix) / rapixP;
                            Zy1 = -(BGy - Yhpix) / rapixP;
                            Zx2 = (HDx - Xgpix) / rapixP;
                            Zy2 = -(HDy - Yhpix) / rapixP;
                            if (TrancheV == 0)
                            {
                                if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                {
                                    if (TypGlobe == 100)
                                    {
                                        this.Itop = 1;
                                        finTop = TopCon2;
                                        for (; Itop <= finTop; Itop += 1)
                                        {
                                            if (TopCla1[Itop, 1] == epu[i, 1] & TopCla1[Itop, 2] == epu[i, 2] & TopCla1[Itop, 3] == epu[i, 3]) goto L64;
                                        }
                                        TopCon2 = checked(TopCon2 + 1);
                                        TopCla1[TopCon2, 1] = epu[i, 1];
                                        TopCla1[TopCon2, 2] = epu[i, 2];
                                        TopCla1[TopCon2, 3] = epu[i, 3];
                                    }
                                    else
                                    {
                                        if (Deplacopie == 0) Element1(); else
                                        {
                                            if (PointsVus == 1) Copiepoint();
                                        }
                                    }
                                }
                            }
                            else
                            {
                                if (epu[i, 3] > Niveaub & epu[i, 3] < Niveauh)
                                {
                                    if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                    {
                                        if (TypGlobe == 100)
                                        {
                                            this.Itop = 1;
                                            finTop = TopCon2;
                                            for (; Itop <= finTop; Itop += 1)
                                            {
                                                if (TopCla1[Itop, 1] == epu[i, 1] & TopCla1[Itop, 2] == epu[i, 2] & TopCla1[Itop, 3] == epu[i, 3]) goto L64;
                                            }
                                            TopCon2 = checked(TopCon2 + 1);
                                            TopCla1[TopCon2, 1] = epu[i, 1];
                                            TopCla1[TopCon2, 2] = epu[i, 2];
                                            TopCla1[TopCon2, 3] = epu[i, 3];
                                        }
                                        else
                                        {
                                            if (Deplacopie == 0) Element1(); else
                                            {
                                                if (PointsVus == 1) Copiepoint();
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                    // Type 12 and type 100 (Pointseul) leave lines alone. The empty branch makes
                    // that explicit.
                    if (Pointseul == 1)
                    {
                    }
                    else
                    {
                        // Line rows get the move or copy action here, unless Pointseul is set for
                        // types 12 and 100.
                        if (epu[i, 7] == 1d | epu[i, 7] == 2d)
                        {
                            // Depepur 0 (type 13) acts on a line only when both ends are inside.
                            // The else branch handles type 14.
                            if (Depepur == 0)
                            {
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "3D", false) == 0)
                                {
                                    // Both ends must lie within every active 3D slab, limits
                                    // included.
                                    if (TrancheT3D == 1)
                                    {
                                        if (epu[i, 1] < Largau3D | epu[i, 1] > Lardroi3D) goto L64;
                                        if (epu[i, 4] < Largau3D | epu[i, 4] > Lardroi3D) goto L64;
                                    }
                                    if (TrancheH3D == 1)
                                    {
                                        if (epu[i, 2] < Longbas3D | epu[i, 2] > Longhaut3D) goto L64;
                                        if (epu[i, 5] < Longbas3D | epu[i, 5] > Longhaut3D) goto L64;
                                    }
                                    if (TrancheV3D == 1)
                                    {
                                        if (epu[i, 3] < Niveaub3D | epu[i, 3] > Niveauh3D) goto L64;
                                        if (epu[i, 6] < Niveaub3D | epu[i, 6] > Niveauh3D) goto L64;
                                    }
                                    // A pair of projections of row i inside the window selects the
                                    // line, as in the attribute and erase passes.
                                    this.ii = 1;
                                    finAxy = axy1;
                                    for (; ii <= finAxy; ii += 1)
                                    {
                                        if (i == axy[ii, 6])
                                        {
                                            // The first projection must lie inside the window
                                            // before the inner pair scan runs.
                                            if (axy[ii, 1] > BGx & axy[ii, 1] < HDx & axy[ii, 2] < BGy & axy[ii, 2] > HDy)
                                            {
                                                // Each pair found calls the action once. A row with
                                                // more than two projections inside can therefore be
                                                // acted on more than once.
                                                this.iii = checked(ii + 1);
                                                finAxy2 = axy1;
                                                for (; iii <= finAxy2; iii += 1)
                                                {
                                                    if (i == axy[iii, 6])
                                                    {
                                                        if (axy[iii, 1] > BGx & axy[iii, 1] < HDx & axy[iii, 2] < BGy & axy[iii, 2] > HDy)
                                                        {
                                                            // Move mode moves both ends with Element1 and
                                                            // Element2. Copy mode copies the whole line only
                                                            // when LignesVues is 1.
                                                            if (Deplacopie == 0)
                                                            {
                                                                Element1();
                                                                Element2();
                                                            }
                                                            else
                                                            {
                                                                // In copy mode a line inside the window is copied
                                                                // only when LignesVues is 1, and it is never moved.
                                                                if (LignesVues == 1) Copieligne();
                                                            }
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                                // Longitudinal both-ends test: X and Z of both ends, with the
                                // optional Y slice applied to both.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                                {
                                    Xgpix = -XgmmL * rapixL;
                                    Yhpix = YhmmL * rapixL;
                                    Zx1 = (BGx - Xgpix) / rapixL;
                                    Zy1 = -(BGy - Yhpix) / rapixL;
                                    Zx2 = (HDx - Xgpix) / rapixL;
                                    Zy2 = -(HDy - Yhpix) / rapixL;
                                    if (TrancheH == 0)
                                    {
                                        if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                        {
                                            if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                            {
                                                if (Deplacopie == 0)
                                                {
                                                    Element1();
                                                    Element2();
                                                }
                                                else
                                                {
                                                    if (LignesVues == 1) Copieligne();
                                                }
                                            }
                                        }
                                    }
                                    else
                                    {
                                        if (epu[i, 2] > Longbas & epu[i, 2] < Longhaut & epu[i, 5] > Longbas & epu[i, 5] < Longhaut)
                                        {
                                            if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                            {
                                                if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                                {
                                                    if (Deplacopie == 0)
                                                    {
                                                        Element1();
                                                        Element2();
                                                    }
                                                    else
                                                    {
                                                        if (LignesVues == 1) Copieligne();
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                                // Cross-section both-ends test: Y and Z of both ends, with the
                                // optional X slice applied to both.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                                {
                                    Xgpix = -XgmmT * rapixT;
                                    Yhpix = YhmmT * rapixT;
                                    Zx1 = (BGx - Xgpix) / rapixT;
                                    Zy1 = -(BGy - Yhpix) / rapixT;
                                    Zx2 = (HDx - Xgpix) / rapixT;
                                    Zy2 = -(HDy - Yhpix) / rapixT;
                                    if (TrancheT == 0)
                                    {
                                        if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                        {
                                            if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                            {
                                                if (Deplacopie == 0)
                                                {
                                                    Element1();
                                                    Element2();
                                                }
                                                else
                                                {
                                                    if (LignesVues == 1) Copieligne();
                                                }
                                            }
                                        }
                                    }
                                    else
                                    {
                                        if (epu[i, 1] > Largau & epu[i, 1] < Lardroi & epu[i, 4] > Largau & epu[i, 4] < Lardroi)
                                        {
                                            if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2)
                                            {
                                                if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2)
                                                {
                                                    if (Deplacopie == 0)
                                                    {
                                                        Element1();
                                                        Element2();
                                                    }
                                                    else
                                                    {
                                                        if (LignesVues == 1) Copieligne();
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                                // Plan both-ends test: X and Y of both ends, with the optional Z
                                // slice applied to both.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                                {
                                    Xgpix = -XgmmP * rapixP;
                                    Yhpix = YhmmP * rapixP;
                                    Zx1 = (BGx - Xgpix) / rapixP;
                                    Zy1 = -(BGy - Yhpix) / rapixP;
                                    Zx2 = (HDx - Xgpix) / rapixP;
                                    Zy2 = -(HDy - Yhpix) / rapixP;
                                    if (TrancheV == 0)
                                    {
                                        if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                        {
                                            if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2)
                                            {
                                                if (Deplacopie == 0)
                                                {
                                                    Element1();
                                                    Element2();
                                                }
                                                else
                                                {
                                                    if (LignesVues == 1) Copieligne();
                                                }
                                            }
                                        }
                                    }
                                    else
                                    {
                                        if (epu[i, 3] > Niveaub & epu[i, 3] < Niveauh & epu[i, 6] > Niveaub & epu[i, 6] < Niveauh)
                                        {
                                            if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2)
                                            {
                                                if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2)
                                                {
                                                    if (Deplacopie == 0)
                                                    {
                                                        Element1();
                                                        Element2();
                                                    }
                                                    else
                                                    {
                                                        if (LignesVues == 1) Copieligne();
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            else
                            {
                                // Depepur mode (type 14) moves each end found inside the window on
                                // its own, which stretches the line. Ends outside stay where they
                                // are. There is no copy action in this mode.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "3D", false) == 0)
                                {
                                    // If the first end fails a slab check, control jumps to L61,
                                    // so the second end is still tried.
                                    if (TrancheT3D == 1)
                                    {
                                        if (epu[i, 1] < Largau3D | epu[i, 1] > Lardroi3D) goto L61;
                                    }
                                    if (TrancheH3D == 1)
                                    {
                                        if (epu[i, 2] < Longbas3D | epu[i, 2] > Longhaut3D) goto L61;
                                    }
                                    if (TrancheV3D == 1)
                                    {
                                        if (epu[i, 3] < Niveaub3D | epu[i, 3] > Niveauh3D) goto L61;
                                    }
                                    // The first end's scan runs only when its slab checks pass.
                                    this.ii = 1;
                                    finAxy = axy1;
                                    for (; ii <= finAxy; ii += 1)
                                    {
                                        if (i == axy[ii, 6])
                                        {
                                            // The projection must lie in the window and also match
                                            // the first end exactly. A projection of the second
                                            // end at the same window position is not taken for the
                                            // first.
                                            if (axy[ii, 1] > BGx & axy[ii, 1] < HDx & axy[ii, 2] < BGy & axy[ii, 2] > HDy)
                                            {
                                                // The projected point must also be exactly the first
                                                // end, checked by comparing axy[.,3..5] with epu
                                                // columns 1 to 3. Only then is that end moved.
                                                if (axy[ii, 3] == epu[i, 1] & axy[ii, 4] == epu[i, 2] & axy[ii, 5] == epu[i, 3])
                                                {
                                                    // Only move mode acts here. In copy mode a matching
                                                    // end does nothing.
                                                    if (Deplacopie == 0) Element1();
                                                }
                                            }
                                        }
                                    }
                                    // The second end is tested even when the first end failed the
                                    // slab check.
                                    L61:
                                    if (TrancheT3D == 1)
                                    {
                                        // If the second end is outside an active slab, the row
                                        // ends at L64.
                                        if (epu[i, 4] < Largau3D | epu[i, 4] > Lardroi3D) goto L64;
                                    }
                                    if (TrancheH3D == 1)
                                    {
                                        if (epu[i, 5] < Longbas3D | epu[i, 5] > Longhaut3D) goto L64;
                                    }
                                    if (TrancheV3D == 1)
                                    {
                                        if (epu[i, 6] < Niveaub3D | epu[i, 6] > Niveauh3D) goto L64;
                                    }
                                    // The second end's scan runs only when its slab checks pass.
                                    this.ii = 1;
                                    finAxy = axy1;
                                    for (; ii <= finAxy; ii += 1)
                                    {
                                        if (i == axy[ii, 6])
                                        {
                                            if (axy[ii, 1] > BGx & axy[ii, 1] < HDx & axy[ii, 2] < BGy & axy[ii, 2] > HDy)
                                            {
                                                // The projection must equal columns 4 to 6 exactly
                                                // before Element2 runs. Example: for a line from
                                                // (0,0,0) to (10,0,0), with only the second end's
                                                // projection in the window, only Element2 runs.
                                                if (axy[ii, 3] == epu[i, 4] & axy[ii, 4] == epu[i, 5] & axy[ii, 5] == epu[i, 6])
                                                {
                                                    if (Deplacopie == 0) Element2();
                                                }
                                            }
                                        }
                                    }
                                }
                                // The 2D branches of type 14 test the stored coordinates of each
                                // end directly.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                                {
                                    // In copy mode the 2D branches of type 14 do nothing, not even
                                    // the window conversion.
                                    if (Deplacopie == 0)
                                    {
                                        Xgpix = -XgmmL * rapixL;
                                        Yhpix = YhmmL * rapixL;
                                        Zx1 = (BGx - Xgpix) / rapixL;
                                        Zy1 = -(BGy - Yhpix) / rapixL;
                                        Zx2 = (HDx - Xgpix) / rapixL;
                                        Zy2 = -(HDy - Yhpix) / rapixL;
                                        if (TrancheH == 0)
                                        {
                                            // Each end is tested and acted on by itself. Example:
                                            // first end inside and second outside calls only
                                            // Element1.
                                            if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2) Element1();
                                            if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) Element2();
                                        }
                                        else
                                        {
                                            // With a slice, each end is tried only if its own Y
                                            // lies strictly inside Longbas..Longhaut.
                                            if (epu[i, 2] > Longbas & epu[i, 2] < Longhaut)
                                            {
                                                if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2) Element1();
                                            }
                                            if (epu[i, 5] > Longbas & epu[i, 5] < Longhaut)
                                            {
                                                if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) Element2();
                                            }
                                        }
                                    }
                                }
                                // Cross-section either-end move, testing Y and Z of each end.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                                {
                                    if (Deplacopie == 0)
                                    {
                                        Xgpix = -XgmmT * rapixT;
                                        Yhpix = YhmmT * rapixT;
                                        Zx1 = (BGx - Xgpix) / rapixT;
                                        Zy1 = -(BGy - Yhpix) / rapixT;
                                        Zx2 = (HDx - Xgpix) / rapixT;
                                        Zy2 = -(HDy - Yhpix) / rapixT;
                                        if (TrancheT == 0)
                                        {
                                            if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2) Element1();
                                            if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) Element2();
                                        }
                                        else
                                        {
                                            // Each end's X must lie strictly between Largau and
                                            // Lardroi.
                                            if (epu[i, 1] > Largau & epu[i, 1] < Lardroi)
                                            {
                                                if (epu[i, 2] > Zx1 & epu[i, 2] < Zx2 & epu[i, 3] > Zy1 & epu[i, 3] < Zy2) Element1();
                                            }
                                            if (epu[i, 4] > Largau & epu[i, 4] < Lardroi)
                                            {
                                                if (epu[i, 5] > Zx1 & epu[i, 5] < Zx2 & epu[i, 6] > Zy1 & epu[i, 6] < Zy2) Element2();
                                            }
                                        }
                                    }
                                }
                                // Plan either-end move, testing X and Y of each end.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                                {
                                    if (Deplacopie == 0)
                                    {
                                        Xgpix = -XgmmP * rapixP;
                                        Yhpix = YhmmP * rapixP;
                                        Zx1 = (BGx - Xgpix) / rapixP;
                                        Zy1 = -(BGy - Yhpix) / rapixP;
                                        Zx2 = (HDx - Xgpix) / rapixP;
                                        Zy2 = -(HDy - Yhpix) / rapixP;
                                        if (TrancheV == 0)
                                        {
                                            if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2) Element1();
                                            if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2) Element2();
                                        }
                                        else
                                        {
                                            // Each end's Z must lie strictly between Niveaub and
                                            // Niveauh.
                                            if (epu[i, 3] > Niveaub & epu[i, 3] < Niveauh)
                                            {
                                                if (epu[i, 1] > Zx1 & epu[i, 1] < Zx2 & epu[i, 2] > Zy1 & epu[i, 2] < Zy2) Element1();
                                            }
                                            if (epu[i, 6] > Niveaub & epu[i, 6] < Niveauh)
                                            {
                                                if (epu[i, 4] > Zx1 & epu[i, 4] < Zx2 & epu[i, 5] > Zy1 & epu[i, 5] < Zy2) Element2();
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                // L64 ends the row for points and lines alike. It is reached in order or by goto
                // from a slab check or a duplicate collected point.
                L64:;
                }
                // Dimensions (Co3s) are only moved when Plancot is non-zero. Only the two
                // coordinates visible in the current view are shifted.
                if (!(Plancot == 0))
                {
                    // The spinners are read again. These Deplx, Deply and Deplz values are what
                    // the dimension moves add; Ex1, Ey1 and Ez1 are not used here.
                    Deplx = System.Convert.ToDouble(NumericUpDown3.Value);
                    Deply = System.Convert.ToDouble(NumericUpDown4.Value);
                    Deplz = System.Convert.ToDouble(NumericUpDown5.Value);
                    // i1 is a 0-based offset into Co3s. The record type is at i1 + 1 and the
                    // active flag at i1 + 2.
                    i1 = 0;
                    // The scan stops 3 short of Nco3s because each record is read from offset i1 +
                    // 1. The loop step adds 1 to every manual skip, so `i1 + 20 - 1` advances a
                    // full 20-slot record.
                    finCo3s = checked(Nco3s - 3);
                    // Each record's manual skip plus the loop's own step moves i1 to the next
                    // record. With Nco3s below 3 the loop does not run.
                    for (; i1 <= finCo3s; i1 += 1)
                    {
                        // Record type 6 is a two-point dimension. Slot i1+2 is used as an active
                        // flag, and a zero there leaves the record alone.
                        if (Co3s[checked(i1 + 1)] == 6d)
                        {
                            if (!(Co3s[checked(i1 + 2)] == 0d))
                            {
                                // Only PLAN, LONG, TRANS and QQ have branches here, so no
                                // dimension moves in the 3D view.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                                {
                                    // Xgpix and Yhpix are not recomputed here. They keep whatever
                                    // value the last view branch above set for the current
                                    // typdess.
                                    Zx1 = (BGx - Xgpix) / rapixP;
                                    Zy1 = -(BGy - Yhpix) / rapixP;
                                    Zx2 = (HDx - Xgpix) / rapixP;
                                    Zy2 = -(HDy - Yhpix) / rapixP;
                                    // The first point of a type 6 record is at i1 + 3 to i1 + 5.
                                    // The plan view tests and shifts X and Y only, so its Z stays
                                    // unchanged.
                                    if (Co3s[i1 + 3] > Zx1 & Co3s[i1 + 3] < Zx2 & Co3s[i1 + 4] > Zy1 & Co3s[i1 + 4] < Zy2)
                                    {
                                        Co3s[i1 + 3] = Co3s[i1 + 3] + Deplx;
                                        Co3s[i1 + 4] = Co3s[i1 + 4] + Deply;
                                    }
                                    // The second point starts three slots later, at i1 + 6, and is
                                    // tested on its own. One point may move while the other stays.
                                    if (Co3s[i1 + 6] > Zx1 & Co3s[i1 + 6] < Zx2 & Co3s[i1 + 7] > Zy1 & Co3s[i1 + 7] < Zy2)
                                    {
                                        Co3s[i1 + 6] = Co3s[i1 + 6] + Deplx;
                                        Co3s[i1 + 7] = Co3s[i1 + 7] + Deply;
                                    }
                                }
                                // Longitudinal view: X and Z of each point, at offsets 3 and 5,
                                // then 6 and 8.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                                {
                                    Zx1 = (BGx - Xgpix) / rapixL;
                                    Zy1 = -(BGy - Yhpix) / rapixL;
                                    Zx2 = (HDx - Xgpix) / rapixL;
                                    Zy2 = -(HDy - Yhpix) / rapixL;
                                    if (Co3s[i1 + 3] > Zx1 & Co3s[i1 + 3] < Zx2 & Co3s[i1 + 5] > Zy1 & Co3s[i1 + 5] < Zy2)
                                    {
                                        Co3s[i1 + 3] = Co3s[i1 + 3] + Deplx;
                                        Co3s[i1 + 5] = Co3s[i1 + 5] + Deplz;
                                    }
                                    if (Co3s[i1 + 6] > Zx1 & Co3s[i1 + 6] < Zx2 & Co3s[i1 + 8] > Zy1 & Co3s[i1 + 8] < Zy2)
                                    {
                                        Co3s[i1 + 6] = Co3s[i1 + 6] + Deplx;
                                        Co3s[i1 + 8] = Co3s[i1 + 8] + Deplz;
                                    }
                                }
                                // Cross-section view: Y and Z of each point, at offsets 4 and 5,
                                // then 7 and 8.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                                {
                                    Zx1 = (BGx - Xgpix) / rapixT;
                                    Zy1 = -(BGy - Yhpix) / rapixT;
                                    Zx2 = (HDx - Xgpix) / rapixT;
                                    Zy2 = -(HDy - Yhpix) / rapixT;
                                    if (Co3s[i1 + 4] > Zx1 & Co3s[i1 + 4] < Zx2 & Co3s[i1 + 5] > Zy1 & Co3s[i1 + 5] < Zy2)
                                    {
                                        Co3s[i1 + 4] = Co3s[i1 + 4] + Deply;
                                        Co3s[i1 + 5] = Co3s[i1 + 5] + Deplz;
                                    }
                                    if (Co3s[i1 + 7] > Zx1 & Co3s[i1 + 7] < Zx2 & Co3s[i1 + 8] > Zy1 & Co3s[i1 + 8] < Zy2)
                                    {
                                        Co3s[i1 + 7] = Co3s[i1 + 7] + Deply;
                                        Co3s[i1 + 8] = Co3s[i1 + 8] + Deplz;
                                    }
                                }
                                // QQ uses the plan layout with the scale rapixQ. The element
                                // passes above have no QQ branch.
                                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "QQ", false) == 0)
                                {
                                    Zx1 = (BGx - Xgpix) / rapixQ;
                                    Zy1 = -(BGy - Yhpix) / rapixQ;
                                    Zx2 = (HDx - Xgpix) / rapixQ;
                                    Zy2 = -(HDy - Yhpix) / rapixQ;
                                    if (Co3s[i1 + 3] > Zx1 & Co3s[i1 + 3] < Zx2 & Co3s[i1 + 4] > Zy1 & Co3s[i1 + 4] < Zy2)
                                    {
                                        Co3s[i1 + 3] = Co3s[i1 + 3] + Deplx;
                                        Co3s[i1 + 4] = Co3s[i1 + 4] + Deply;
                                    }
                                    if (Co3s[i1 + 6] > Zx1 & Co3s[i1 + 6] < Zx2 & Co3s[i1 + 7] > Zy1 & Co3s[i1 + 7] < Zy2)
                                    {
                                        Co3s[i1 + 6] = Co3s[i1 + 6] + Deplx;
                                        Co3s[i1 + 7] = Co3s[i1 + 7] + Deply;
                                    }
                                }
                            }
                            // Type 6 records span 20 slots, 19 here plus the loop's 1, whether or
                            // not the record was active.
                            i1 = checked(i1 + 20 - 1);
                        }
                        else
                        {
                            // Record types below 4 carry four points, at offsets 3, 6, 9 and 12,
                            // and each point is tested and shifted on its own.
                            if (Co3s[i1 + 1] < 4d)
                            {
                                // An inactive record below type 4 is skipped with the same 20-slot
                                // step.
                                if (!(Co3s[i1 + 2] == 0d))
                                {
                                    // Plan view: X and Y at offsets 3/4, 6/7, 9/10 and 12/13, each
                                    // point tested and shifted separately.
                                    if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                                    {
                                        Zx1 = (BGx - Xgpix) / rapixP;
                                        Zy1 = -(BGy - Yhpix) / rapixP;
                                        Zx2 = (HDx - Xgpix) / rapixP;
                                        Zy2 = -(HDy - Yhpix) / rapixP;
                                        if (Co3s[i1 + 3] > Zx1 & Co3s[i1 + 3] < Zx2 & Co3s[i1 + 4] > Zy1 & Co3s[i1 + 4] < Zy2)
                                        {
                                            Co3s[i1 + 3] = Co3s[i1 + 3] + Deplx;
                                            Co3s[i1 + 4] = Co3s[i1 + 4] + Deply;
                                        }
                                        if (Co3s[i1 + 6] > Zx1 & Co3s[i1 + 6] < Zx2 & Co3s[i1 + 7] > Zy1 & Co3s[i1 + 7] < Zy2)
                                        {
                                            Co3s[i1 + 6] = Co3s[i1 + 6] + Deplx;
                                            Co3s[i1 + 7] = Co3s[i1 + 7] + Deply;
                                        }
                                        if (Co3s[i1 + 9] > Zx1 & Co3s[i1 + 9] < Zx2 & Co3s[i1 + 10] > Zy1 & Co3s[i1 + 10] < Zy2)
                                        {
                                            Co3s[i1 + 9] = Co3s[i1 + 9] + Deplx;
                                            Co3s[i1 + 10] = Co3s[i1 + 10] + Deply;
                                        }
                                        if (Co3s[i1 + 12] > Zx1 & Co3s[i1 + 12] < Zx2 & Co3s[i1 + 13] > Zy1 & Co3s[i1 + 13] < Zy2)
                                        {
                                            Co3s[i1 + 12] = Co3s[i1 + 12] + Deplx;
                                            Co3s[i1 + 13] = Co3s[i1 + 13] + Deply;
                                        }
                                    }
                                    // Longitudinal view: X and Z at offsets 3/5, 6/8, 9/11 and
                                    // 12/14.
                                    if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                                    {
                                        Zx1 = (BGx - Xgpix) / rapixL;
                                        Zy1 = -(BGy - Yhpix) / rapixL;
                                        Zx2 = (HDx - Xgpix) / rapixL;
                                        Zy2 = -(HDy - Yhpix) / rapixL;
                                        if (Co3s[i1 + 3] > Zx1 & Co3s[i1 + 3] < Zx2 & Co3s[i1 + 5] > Zy1 & Co3s[i1 + 5] < Zy2)
                                        {
                                            Co3s[i1 + 3] = Co3s[i1 + 3] + Deplx;
                                            Co3s[i1 + 5] = Co3s[i1 + 5] + Deplz;
                                        }
                                        if (Co3s[i1 + 6] > Zx1 & Co3s[i1 + 6] < Zx2 & Co3s[i1 + 8] > Zy1 & Co3s[i1 + 8] < Zy2)
                                        {
                                            Co3s[i1 + 6] = Co3s[i1 + 6] + Deplx;
                                            Co3s[i1 + 8] = Co3s[i1 + 8] + Deplz;
                                        }
                                        if (Co3s[i1 + 9] > Zx1 & Co3s[i1 + 9] < Zx2 & Co3s[i1 + 11] > Zy1 & Co3s[i1 + 11] < Zy2)
                                        {
                                            Co3s[i1 + 9] = Co3s[i1 + 9] + Deplx;
                                            Co3s[i1 + 11] = Co3s[i1 + 11] + Deplz;
                                        }
                                        if (Co3s[i1 + 12] > Zx1 & Co3s[i1 + 12] < Zx2 & Co3s[i1 + 14] > Zy1 & Co3s[i1 + 14] < Zy2)
                                        {
                                            Co3s[i1 + 12] = Co3s[i1 + 12] + Deplx;
                                            Co3s[i1 + 14] = Co3s[i1 + 14] + Deplz;
                                        }
                                    }
                                    // Cross-section view: Y and Z at offsets 4/5, 7/8, 10/11 and
                                    // 13/14.
                                    if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                                    {
                                        Zx1 = (BGx - Xgpix) / rapixT;
                                        Zy1 = -(BGy - Yhpix) / rapixT;
                                        Zx2 = (HDx - Xgpix) / rapixT;
                                        Zy2 = -(HDy - Yhpix) / rapixT;
                                        if (Co3s[i1 + 4] > Zx1 & Co3s[i1 + 4] < Zx2 & Co3s[i1 + 5] > Zy1 & Co3s[i1 + 5] < Zy2)
                                        {
                                            Co3s[i1 + 4] = Co3s[i1 + 4] + Deply;
                                            Co3s[i1 + 5] = Co3s[i1 + 5] + Deplz;
                                        }
                                        if (Co3s[i1 + 7] > Zx1 & Co3s[i1 + 7] < Zx2 & Co3s[i1 + 8] > Zy1 & Co3s[i1 + 8] < Zy2)
                                        {
                                            Co3s[i1 + 7] = Co3s[i1 + 7] + Deply;
                                            Co3s[i1 + 8] = Co3s[i1 + 8] + Deplz;
                                        }
                                        if (Co3s[i1 + 10] > Zx1 & Co3s[i1 + 10] < Zx2 & Co3s[i1 + 11] > Zy1 & Co3s[i1 + 11] < Zy2)
                                        {
                                            Co3s[i1 + 10] = Co3s[i1 + 10] + Deply;
                                            Co3s[i1 + 11] = Co3s[i1 + 11] + Deplz;
                                        }
                                        if (Co3s[i1 + 13] > Zx1 & Co3s[i1 + 13] < Zx2 & Co3s[i1 + 14] > Zy1 & Co3s[i1 + 14] < Zy2)
                                        {
                                            Co3s[i1 + 13] = Co3s[i1 + 13] + Deply;
                                            Co3s[i1 + 14] = Co3s[i1 + 14] + Deplz;
                                        }
                                    }
                                    // QQ uses the plan offsets with the scale rapixQ.
                                    if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "QQ", false) == 0)
                                    {
                                        Zx1 = (BGx - Xgpix) / rapixQ;
                                        Zy1 = -(BGy - Yhpix) / rapixQ;
                                        Zx2 = (HDx - Xgpix) / rapixQ;
                                        Zy2 = -(HDy - Yhpix) / rapixQ;
                                        if (Co3s[i1 + 3] > Zx1 & Co3s[i1 + 3] < Zx2 & Co3s[i1 + 4] > Zy1 & Co3s[i1 + 4] < Zy2)
                                        {
                                            Co3s[i1 + 3] = Co3s[i1 + 3] + Deplx;
                                            Co3s[i1 + 4] = Co3s[i1 + 4] + Deply;
                                        }
                                        if (Co3s[i1 + 6] > Zx1 & Co3s[i1 + 6] < Zx2 & Co3s[i1 + 7] > Zy1 & Co3s[i1 + 7] < Zy2)
                                        {
                                            Co3s[i1 + 6] = Co3s[i1 + 6] + Deplx;
                                            Co3s[i1 + 7] = Co3s[i1 + 7] + Deply;
                                        }
                                        if (Co3s[i1 + 9] > Zx1 & Co3s[i1 + 9] < Zx2 & Co3s[i1 + 10] > Zy1 & Co3s[i1 + 10] < Zy2)
                                        {
                                            Co3s[i1 + 9] = Co3s[i1 + 9] + Deplx;
                                            Co3s[i1 + 10] = Co3s[i1 + 10] + Deply;
                                        }
                                        if (Co3s[i1 + 12] > Zx1 & Co3s[i1 + 12] < Zx2 & Co3s[i1 + 13] > Zy1 & Co3s[i1 + 13] < Zy2)
                                        {
                                            Co3s[i1 + 12] = Co3s[i1 + 12] + Deplx;
                                            Co3s[i1 + 13] = Co3s[i1 + 13] + Deply;
                                        }
                                    }
                                }
                                // Records below type 4 are also 20 slots long, active or not.
                                i1 = checked(i1 + 20 - 1);
                            }
                            else
                            {
                                // Types 4, 5 and 7 have a variable length. Slot i1+15 gives the extra
                                // count q, and the record takes 15 + q slots. Types 5 and 7 have only
                                // one anchor point, while type 4 has two.
                                if (Co3s[checked(i1 + 1)] == 4d | Co3s[checked(i1 + 1)] == 5d | Co3s[checked(i1 + 1)] == 7d)
                                {
                                    // q is read before the active flag is checked, since the
                                    // record length depends on it whether or not the record is
                                    // moved.
                                    q = Co3s[checked(i1 + 15)];
                                    // A record whose active flag is 0 is not moved, but it is
                                    // still skipped by its full length.
                                    if (!(Co3s[checked(i1 + 2)] == 0d))
                                    {
                                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                                        {
                                            Zx1 = (BGx - Xgpix) / rapixP;
                                            Zy1 = -(BGy - Yhpix) / rapixP;
                                            Zx2 = (HDx - Xgpix) / rapixP;
                                            Zy2 = -(HDy - Yhpix) / rapixP;
                                            if (Co3s[i1 + 3] > Zx1 & Co3s[i1 + 3] < Zx2 & Co3s[i1 + 4] > Zy1 & Co3s[i1 + 4] < Zy2)
                                            {
                                                Co3s[i1 + 3] = Co3s[i1 + 3] + Deplx;
                                                Co3s[i1 + 4] = Co3s[i1 + 4] + Deply;
                                            }
                                            // Only type 4 has a second anchor at i1 + 6. Types 5
                                            // and 7 get only their first anchor moved.
                                            if (Co3s[i1 + 1] == 4d)
                                            {
                                                if (Co3s[i1 + 6] > Zx1 & Co3s[i1 + 6] < Zx2 & Co3s[i1 + 7] > Zy1 & Co3s[i1 + 7] < Zy2)
                                                {
                                                    Co3s[i1 + 6] = Co3s[i1 + 6] + Deplx;
                                                    Co3s[i1 + 7] = Co3s[i1 + 7] + Deply;
                                                }
                                            }
                                        }
                                        // Longitudinal view: X and Z of the anchors.
                                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                                        {
                                            Zx1 = (BGx - Xgpix) / rapixL;
                                            Zy1 = -(BGy - Yhpix) / rapixL;
                                            Zx2 = (HDx - Xgpix) / rapixL;
                                            Zy2 = -(HDy - Yhpix) / rapixL;
                                            if (Co3s[i1 + 3] > Zx1 & Co3s[i1 + 3] < Zx2 & Co3s[i1 + 5] > Zy1 & Co3s[i1 + 5] < Zy2)
                                            {
                                                Co3s[i1 + 3] = Co3s[i1 + 3] + Deplx;
                                                Co3s[i1 + 5] = Co3s[i1 + 5] + Deplz;
                                            }
                                            if (Co3s[i1 + 1] == 4d)
                                            {
                                                if (Co3s[i1 + 6] > Zx1 & Co3s[i1 + 6] < Zx2 & Co3s[i1 + 8] > Zy1 & Co3s[i1 + 8] < Zy2)
                                                {
                                                    Co3s[i1 + 6] = Co3s[i1 + 6] + Deplx;
                                                    Co3s[i1 + 8] = Co3s[i1 + 8] + Deplz;
                                                }
                                            }
                                        }
                                        // Cross-section view: Y and Z of the anchors.
                                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                                        {
                                            Zx1 = (BGx - Xgpix) / rapixT;
                                            Zy1 = -(BGy - Yhpix) / rapixT;
                                            Zx2 = (HDx - Xgpix) / rapixT;
                                            Zy2 = -(HDy - Yhpix) / rapixT;
                                            if (Co3s[i1 + 4] > Zx1 & Co3s[i1 + 4] < Zx2 & Co3s[i1 + 5] > Zy1 & Co3s[i1 + 5] < Zy2)
                                            {
                                                Co3s[i1 + 4] = Co3s[i1 + 4] + Deply;
                                                Co3s[i1 + 5] = Co3s[i1 + 5] + Deplz;
                                            }
                                            if (Co3s[i1 + 1] == 4d)
                                            {
                                                if (Co3s[i1 + 7] > Zx1 & Co3s[i1 + 7] < Zx2 & Co3s[i1 + 8] > Zy1 & Co3s[i1 + 8] < Zy2)
                                                {
                                                    Co3s[i1 + 7] = Co3s[i1 + 7] + Deply;
                                                    Co3s[i1 + 8] = Co3s[i1 + 8] + Deplz;
                                                }
                                            }
                                        }
                                        // QQ uses the plan offsets with the scale rapixQ.
                                        if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "QQ", false) == 0)
                                        {
                                            Zx1 = (BGx - Xgpix) / rapixQ;
                                            Zy1 = -(BGy - Yhpix) / rapixQ;
                                            Zx2 = (HDx - Xgpix) / rapixQ;
                                            Zy2 = -(HDy - Yhpix) / rapixQ;
                                            if (Co3s[i1 + 3] > Zx1 & Co3s[i1 + 3] < Zx2 & Co3s[i1 + 4] > Zy1 & Co3s[i1 + 4] < Zy2)
                                            {
                                                Co3s[i1 + 3] = Co3s[i1 + 3] + Deplx;
                                                Co3s[i1 + 4] = Co3s[i1 + 4] + Deply;
                                            }
                                            if (Co3s[i1 + 1] == 4d)
                                            {
                                                if (Co3s[i1 + 6] > Zx1 & Co3s[i1 + 6] < Zx2 & Co3s[i1 + 7] > Zy1 & Co3s[i1 + 7] < Zy2)
                                                {
                                                    Co3s[i1 + 6] = Co3s[i1 + 6] + Deplx;
                                                    Co3s[i1 + 7] = Co3s[i1 + 7] + Deply;
                                                }
                                            }
                                        }
                                    }
                                    // Skips the 15 + q slots of this record, less the 1 that the
                                    // loop adds. Example: q = 5 gives i1 + 19, so the next record
                                    // starts at i1 + 20. A record type other than 0 to 7 advances
                                    // only one slot.
                                    i1 = checked((int)System.Math.Round(i1 + 15 + q - 1d));
                                }
                            }
                        }
                    }
                    // Writes the moved dimensions back through stockCo3s before the Pex pass.
                    stockCo3s();
                }
                // Pex elements carry both ends in columns 15 to 17 and 18 to 20, and both ends
                // must be inside. In copy mode they are only copied when PexFilaire is non-zero.
                // There is no 3D-view branch for them.
                this.i = 1;
                // The bound is fixed before the loop. Pex entries added during this pass lie past
                // it and are not visited.
                finPex = Pex1;
                // Pex1 is the number of Pex rows, visited from 1.
                for (; i <= finPex; i += 1)
                {
                    // Longitudinal view: the first end's X and Z are in columns 15 and 17, the
                    // second end's in 18 and 20.
                    if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "LONG", false) == 0)
                    {
                        Xgpix = -XgmmL * rapixL;
                        Yhpix = YhmmL * rapixL;
                        Zx1 = (BGx - Xgpix) / rapixL;
                        Zy1 = -(BGy - Yhpix) / rapixL;
                        Zx2 = (HDx - Xgpix) / rapixL;
                        Zy2 = -(HDy - Yhpix) / rapixL;
                        if (TrancheH == 0)
                        {
                            if (Pex[i, 15] > Zx1 & Pex[i, 15] < Zx2 & Pex[i, 17] > Zy1 & Pex[i, 17] < Zy2)
                            {
                                if (Pex[i, 18] > Zx1 & Pex[i, 18] < Zx2 & Pex[i, 20] > Zy1 & Pex[i, 20] < Zy2)
                                {
                                    // Move mode calls DeplaPex for every Pex element inside. Copy
                                    // mode calls CopiePex only when PexFilaire is non-zero.
                                    if (Deplacopie == 0) DeplaPex(); else
                                    {
                                        // With PexFilaire 0, copy mode leaves Pex elements
                                        // unchanged.
                                        if (!(PexFilaire == 0)) CopiePex();
                                    }
                                }
                            }
                        }
                        else
                        {
                            // With a slice, Y of both ends (columns 16 and 19) must lie strictly
                            // between Longbas and Longhaut.
                            if (Pex[i, 16] > Longbas & Pex[i, 16] < Longhaut & Pex[i, 19] > Longbas & Pex[i, 19] < Longhaut)
                            {
                                if (Pex[i, 15] > Zx1 & Pex[i, 15] < Zx2 & Pex[i, 17] > Zy1 & Pex[i, 17] < Zy2)
                                {
                                    if (Pex[i, 18] > Zx1 & Pex[i, 18] < Zx2 & Pex[i, 20] > Zy1 & Pex[i, 20] < Zy2)
                                    {
                                        if (Deplacopie == 0) DeplaPex(); else
                                        {
                                            if (!(PexFilaire == 0)) CopiePex();
                                        }
                                    }
                                }
                            }
                        }
                    }
                    // Cross-section view: Y and Z in columns 16/17 and 19/20.
                    if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "TRANS", false) == 0)
                    {
                        Xgpix = -XgmmT * rapixT;
                        Yhpix = YhmmT * rapixT;
                        Zx1 = (BGx - Xgpix) / rapixT;
                        Zy1 = -(BGy - Yhpix) / rapixT;
                        Zx2 = (HDx - Xgpix) / rapixT;
                        Zy2 = -(HDy - Yhpix) / rapixT;
                        if (TrancheT == 0)
                        {
                            if (Pex[i, 16] > Zx1 & Pex[i, 16] < Zx2 & Pex[i, 17] > Zy1 & Pex[i, 17] < Zy2)
                            {
                                if (Pex[i, 19] > Zx1 & Pex[i, 19] < Zx2 & Pex[i, 20] > Zy1 & Pex[i, 20] < Zy2)
                                {
                                    if (Deplacopie == 0) DeplaPex(); else
                                    {
                                        if (!(PexFilaire == 0)) CopiePex();
                                    }
                                }
                            }
                        }
                        else
                        {
                            // X of both ends (columns 15 and 18) must lie strictly between Largau
                            // and Lardroi.
                            if (Pex[i, 15] > Largau & Pex[i, 15] < Lardroi & Pex[i, 18] > Largau & Pex[i, 18] < Lardroi)
                            {
                                if (Pex[i, 16] > Zx1 & Pex[i, 16] < Zx2 & Pex[i, 17] > Zy1 & Pex[i, 17] < Zy2)
                                {
                                    if (Pex[i, 19] > Zx1 & Pex[i, 19] < Zx2 & Pex[i, 20] > Zy1 & Pex[i, 20] < Zy2)
                                    {
                                        if (Deplacopie == 0) DeplaPex(); else
                                        {
                                            if (!(PexFilaire == 0)) CopiePex();
                                        }
                                    }
                                }
                            }
                        }
                    }
                    // Plan view: X and Y in columns 15/16 and 18/19.
                    if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(typdess, "PLAN", false) == 0)
                    {
                        Xgpix = -XgmmP * rapixP;
                        Yhpix = YhmmP * rapixP;
                        Zx1 = (BGx - Xgpix) / rapixP;
                        Zy1 = -(BGy - Yhpix) / rapixP;
                        Zx2 = (HDx - Xgpix) / rapixP;
                        Zy2 = -(HDy - Yhpix) / rapixP;
                        if (TrancheV == 0)
                        {
                            if (Pex[i, 15] > Zx1 & Pex[i, 15] < Zx2 & Pex[i, 16] > Zy1 & Pex[i, 16] < Zy2)
                            {
                                if (Pex[i, 18] > Zx1 & Pex[i, 18] < Zx2 & Pex[i, 19] > Zy1 & Pex[i, 19] < Zy2)
                                {
                                    if (Deplacopie == 0) DeplaPex(); else
                                    {
                                        if (!(PexFilaire == 0)) CopiePex();
                                    }
                                }
                            }
                        }
                        else
                        {
                            // Z of both ends (columns 17 and 20) must lie strictly between Niveaub
                            // and Niveauh.
                            if (Pex[i, 17] > Niveaub & Pex[i, 17] < Niveauh & Pex[i, 20] > Niveaub & Pex[i, 20] < Niveauh)
                            {
                                if (Pex[i, 15] > Zx1 & Pex[i, 15] < Zx2 & Pex[i, 16] > Zy1 & Pex[i, 16] < Zy2)
                                {
                                    if (Pex[i, 18] > Zx1 & Pex[i, 18] < Zx2 & Pex[i, 19] > Zy1 & Pex[i, 19] < Zy2)
                                    {
                                        if (Deplacopie == 0) DeplaPex(); else
                                        {
                                            if (!(PexFilaire == 0)) CopiePex();
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
                // Copy mode redraws with the counts cut back to the copy base, then restores the
                // saved counts Epu1ori, Axy1ori and Pex1ori. It returns early, so TypGlobe keeps
                // its value and the user can copy again with new offsets.
                if (Deplacopie == 1)
                {
                    // The counts drop to the copy base only for the redraw, then take the saved
                    // values.
                    epu1 = Epucop;
                    Pex1 = Pex1cop;
                    regenere();
                    // Epu1ori, Axy1ori and Pex1ori are not set in this method. They must already
                    // hold the counts to restore whenever copy mode is used.
                    epu1 = Epu1ori;
                    axy1 = Axy1ori;
                    Pex1 = Pex1ori;
                    // Focus returns to the X offset spinner with its text selected, ready for the
                    // next copy offset.
                    NumericUpDown3.Focus();
                    NumericUpDown3.Select(0, 10);
                    return;
                }
                // Sorts the collected points by X into TopCla2, using selection sort with Ut as
                // the taken flag. A window dragged left to right (BGxOri < HDxOri) gives ascending
                // order, and right to left gives descending. When the two are equal nothing is
                // sorted and TopCla2 keeps earlier content.
                if (TypGlobe == 100)
                {
                    // Example: collected X values 30, 10 and 20 give TopCla2 in the order 10, 20,
                    // 30 here, and 30, 20, 10 in the branch below.
                    if (BGxOri < HDxOri)
                    {
                        this.i = 1;
                        finTop = TopCon2;
                        for (; i <= finTop; i += 1)
                        {
                            // Ut marks each collected point as not yet taken. An entry becomes 1
                            // when its point is copied to TopCla2.
                            Ut[i] = 0d;
                        }
                        // TopCon3 counts the sorted rows written so far.
                        TopCon3 = 0;
                        while (true)
                        {
                            // The ±1000000 sentinels mean that a point whose X lies beyond them is
                            // never picked, and the loop ends early without it.
                            Xtop = 1000000d;
                            // Ntop 0 means no untaken point was found in this round.
                            Ntop = 0;
                            this.i = 1;
                            finTop = TopCon2;
                            for (; i <= finTop; i += 1)
                            {
                                if (Ut[i] == 1d) goto L72;
                                // The test is strict, so among equal X values the first in
                                // collection order is taken first.
                                if (TopCla1[i, 1] < Xtop)
                                {
                                    Xtop = TopCla1[i, 1];
                                    Ntop = i;
                                }
                                L72:;
                            }
                            // Each round is a full scan of TopCon2 entries, so sorting n points
                            // takes about n × n comparisons.
                            if (Ntop == 0) break;
                            // The next sorted row receives the smallest untaken X found in this
                            // round.
                            TopCon3 = checked(TopCon3 + 1);
                            TopCla2[TopCon3, 1] = TopCla1[Ntop, 1];
                            TopCla2[TopCon3, 2] = TopCla1[Ntop, 2];
                            TopCla2[TopCon3, 3] = TopCla1[Ntop, 3];
                            Ut[Ntop] = 1d;
                        }
                    }
                    if (BGxOri > HDxOri)
                    {
                        this.i = 1;
                        finTop = TopCon2;
                        for (; i <= finTop; i += 1)
                        {
                            Ut[i] = 0d;
                        }
                        TopCon3 = 0;
                        while (true)
                        {
                            // Descending order uses the low sentinel and picks the largest untaken
                            // X in each round.
                            Xtop = -1000000d;
                            Ntop = 0;
                            this.i = 1;
                            finTop = TopCon2;
                            for (; i <= finTop; i += 1)
                            {
                                if (Ut[i] == 1d) goto L76;
                                // Strict greater-than keeps ties in collection order in this
                                // direction too.
                                if (TopCla1[i, 1] > Xtop)
                                {
                                    Xtop = TopCla1[i, 1];
                                    Ntop = i;
                                }
                                L76:;
                            }
                            // As in the ascending sort, the loop ends when a round finds no
                            // untaken point.
                            if (Ntop == 0) break;
                            TopCon3 = checked(TopCon3 + 1);
                            TopCla2[TopCon3, 1] = TopCla1[Ntop, 1];
                            TopCla2[TopCon3, 2] = TopCla1[Ntop, 2];
                            TopCla2[TopCon3, 3] = TopCla1[Ntop, 3];
                            Ut[Ntop] = 1d;
                        }
                    }
                    // Appends the sorted points to Topcon, each with a running number IncrTopcon
                    // that keeps going across calls.
                    this.Itop = 1;
                    // TopCon2 rows are appended, read from TopCla2 rows 1 up to TopCon2.
                    finTop = TopCon2;
                    for (; Itop <= finTop; Itop += 1)
                    {
                        // Topcon1 is the row count of Topcon. Like TopCon2 and IncrTopcon it is
                        // not reset here, so each call adds to the rows already there.
                        Topcon1 = checked(Topcon1 + 1);
                        IncrTopcon = checked(IncrTopcon + 1);
                        // Column 1 gets the running number, and columns 2 to 4 get the sorted X, Y
                        // and Z.
                        Topcon[Topcon1, 1] = IncrTopcon;
                        Topcon[Topcon1, 2] = TopCla2[Itop, 1];
                        Topcon[Topcon1, 3] = TopCla2[Itop, 2];
                        Topcon[Topcon1, 4] = TopCla2[Itop, 3];
                        // The label shows the row count and the spinner the last running number,
                        // both updated for every appended row. Setting NumericUpDown24.Value
                        // outside its Minimum..Maximum range throws an
                        // ArgumentOutOfRangeException.
                        Label33.Text = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Topcon1);
                        NumericUpDown24.Value = new decimal(IncrTopcon);
                    }
                }
            }
            // Button110 becomes visible after every type 100 call that gets this far, including
            // one that collected nothing.
            if (TypGlobe == 100) Button110.Visible = true;
            // Text update: each marker in axym with code 991 inside the window gets the new text
            // QC3. axym[.,6] is rounded and used as its index into TB1.
            if (TypGlobe == 15)
            {
                // The window is corrected again, as at the start of the method.
                corrigefenetre();
                this.i = 1;
                // axy1m is the number of marker rows in axym, visited from 1.
                finAxym = axy1m;
                for (; i <= finAxym; i += 1)
                {
                    // Markers use the same strict pixel window test as the 3D projections, in
                    // every view.
                    if (axym[i, 1] > BGx & axym[i, 1] < HDx & axym[i, 2] < BGy & axym[i, 2] > HDy)
                    {
                        // Only markers with code 991 in column 3 are changed. Other markers inside
                        // the window are skipped.
                        if (axym[i, 3] == 991d)
                        {
                            // Qisi is rounded to the nearest integer to pick the TB1 slot.
                            // System.Math.Round rounds halves to even, so 7.0 gives 7 and 2.5
                            // gives 2.
                            Qisi = axym[i, 6];
                            // Every matching marker receives the same text, QC3.
                            TB1[checked((int)System.Math.Round(Qisi))] = QC3;
                            // When ModiCarac is 1, the text is also flagged in TB1modi.
                            if (ModiCarac == 1) TB1modi[checked((int)System.Math.Round(Qisi))] = 1d;
                        }
                    }
                }
                // Panel38 is shown after every type 15 call.
                Panel38.Visible = true;
            }
            // TypGlobe is cleared so the next window selection does not repeat this edit, and then
            // the drawing is regenerated.
            TypGlobe = 0;
            regenere();
        }
    }
}
