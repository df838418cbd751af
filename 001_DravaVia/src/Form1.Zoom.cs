/*
 * Zooms the drawing for whichever view `typdess` names. Each view keeps its own world extent (left
 * Xg, right Xd, bottom Yb, top Yh) and a pixels-per-unit scale `rapix`. `CreeZoomF` zooms to a
 * dragged rectangle given by `Module1.mouseX1`/`mouseX2` and `mouseY1`/`mouseY2`, while the wheel
 * handlers zoom in or out by `zoom` about the point under the cursor. Each path rewrites the
 * extent, recomputes `rapix` from the new width and calls `regenere` to redraw. `Module1.mouseX`
 * and `mouseY` must be set before `ZoomPlus` or `ZoomMoins` runs, because both read them.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Fractional step for wheel zoom: `ZoomPlus` scales each edge's distance from the cursor
        /// point by 1 - `zoom`, and `ZoomMoins` scales it by 1 + `zoom`.
        /// </summary>
        private double zoom;
        /// <summary>
        /// Width in pixels of the rectangle dragged for `CreeZoomF`; it is never negative because
        /// the X corners are ordered first.
        /// </summary>
        private double XpixF;
        /// <summary>
        /// World coordinates of the centre of the current extent before the rectangle zoom, used to
        /// shift the extent so the rectangle's centre becomes the new centre.
        /// </summary>
        private double XmilE;
        private double YmilE;

        /// <summary>
        /// `TextBox3` value captured on hover, written back when Enter gives an out-of-range or
        /// unparsable value.
        /// </summary>
        private int ValTB3ori;
        /// <summary>
        /// Last wheel delta; a positive value zooms in, and zero or a negative value zooms out.
        /// </summary>
        private int Wheel;

        /// <summary>
        /// Character code of the last key pressed in `TextBox3`; 13 is Enter.
        /// </summary>
        private int Nascii;

        /// <summary>
        /// Zooms the current view to the dragged rectangle. The rectangle's centre, converted from
        /// pixels to world units, becomes the extent's centre, and the extent shrinks by the ratio
        /// of the rectangle's pixel width to `Module1.Xtotpix`. Only the width sets the factor and
        /// Y scales by the same amount, so the aspect ratio is kept. Example: `Xtotpix` 1000, a
        /// 250-pixel-wide rectangle and a 400-unit-wide extent give `zoomF` 0.75, a 100-unit width
        /// and `rapix` 10.
        /// </summary>
        private void CreeZoomF()
        {
            int a;
            int b;
            // Orders the X corners so `XpixF` is a non-negative width; the Y corners are only
            // summed, so their order does not matter.
            if (Module1.mouseX2 < Module1.mouseX1)
            {
                a = Module1.mouseX1;
                b = Module1.mouseX2;
                Module1.mouseX1 = b;
                Module1.mouseX2 = a;
            }

            // Copies every view's current extent into its sos fields before the matching branch
            // below changes one of them.
            XgPsos = XgmmP;
            XdPsos = XdmmP;
            YbPsos = YbmmP;
            YhPsos = YhmmP;
            XgQsos = XgmmQ;
            XdQsos = XdmmQ;
            YbQsos = YbmmQ;
            YhQsos = YhmmQ;

            XgLsos = XgmmL;
            XdLsos = XdmmL;
            YbLsos = YbmmL;
            YhLsos = YhmmL;

            XgTsos = XgmmT;
            XdTsos = XdmmT;
            YbTsos = YbmmT;
            YhTsos = YhmmT;

            XgSsos = XgmmS;
            XdSsos = XdmmS;
            YbSsos = YbmmS;
            YhSsos = YhmmS;

            // Only the branch whose name equals `typdess` runs; the comparison is binary, so it is
            // case-sensitive.
            if (Operators.CompareString(typdess, "PLAN", false) == 0)
            {
                XgPsos = XgmmP;
                XdPsos = XdmmP;
                YbPsos = YbmmP;
                YhPsos = YhmmP;

                XpixF = checked(Module1.mouseX2 - Module1.mouseX1);
                // Pixel midpoint of the rectangle mapped to world units: X counts from the left
                // edge `XgmmP`, while screen Y grows downward, so it is negated and measured from
                // the top edge `YhmmP`.
                XmilF = checked(Module1.mouseX1 + Module1.mouseX2)/2.0/rapixP + XgmmP;
                YmilF = -(checked(Module1.mouseY1 + Module1.mouseY2)/2.0)/rapixP + YhmmP;
                XmilE = (XdmmP - XgmmP)/2.0 + XgmmP;
                YmilE = (YhmmP - YbmmP)/2.0 + YbmmP;

                // Moves the whole extent by the offset between its centre and the rectangle's
                // centre, keeping its size, so the rectangle's centre becomes the middle of the
                // view.
                XgmmP = XgmmP - (XmilE - XmilF);
                XdmmP = XdmmP - (XmilE - XmilF);
                YbmmP = YbmmP - (YmilE - YmilF);
                YhmmP = YhmmP - (YmilE - YmilF);
                // Fraction of the width to remove; a 250-pixel rectangle on a 1000-pixel panel
                // gives 0.75, which keeps a quarter of the width.
                zoomF = 1.0 - XpixF/Module1.Xtotpix;

                Xmil = (XdmmP + XgmmP)/2.0;
                Ymil = (YhmmP + YbmmP)/2.0;

                // Each edge moves toward the centre by `zoomF` of its distance, ending at centre +
                // distance × (1 - `zoomF`); with a half-width of 200 and `zoomF` 0.75, the right
                // edge lands 50 units from the centre.
                XdmmP = Xmil + (XdmmP - Xmil) - (XdmmP - Xmil)*zoomF;
                XgmmP = Xmil - (Xmil - XgmmP) + (Xmil - XgmmP)*zoomF;
                YhmmP = Ymil + (YhmmP - Ymil) - (YhmmP - Ymil)*zoomF;
                YbmmP = Ymil - (Ymil - YbmmP) + (Ymil - YbmmP)*zoomF;

                // The scale comes from the new width only, and the Y mapping uses the same
                // `rapixP`.
                rapixP = Module1.Xtotpix/(XdmmP - XgmmP);
            }

            // The QQ, LONG, TRANS and 3D branches repeat the PLAN steps on their own extent fields
            // and scale.
            if (Operators.CompareString(typdess, "QQ", false) == 0)
            {
                XgQsos = XgmmQ;
                XdQsos = XdmmQ;
                YbQsos = YbmmQ;
                YhQsos = YhmmQ;
                XpixF = checked(Module1.mouseX2 - Module1.mouseX1);
                XmilF = checked(Module1.mouseX1 + Module1.mouseX2)/2.0/rapixQ + XgmmQ;
                YmilF = -(checked(Module1.mouseY1 + Module1.mouseY2)/2.0)/rapixQ + YhmmQ;
                XmilE = (XdmmQ - XgmmQ)/2.0 + XgmmQ;
                YmilE = (YhmmQ - YbmmQ)/2.0 + YbmmQ;

                XgmmQ = XgmmQ - (XmilE - XmilF);
                XdmmQ = XdmmQ - (XmilE - XmilF);
                YbmmQ = YbmmQ - (YmilE - YmilF);
                YhmmQ = YhmmQ - (YmilE - YmilF);
                zoomF = 1.0 - XpixF/Module1.Xtotpix;

                Xmil = (XdmmQ + XgmmQ)/2.0;
                Ymil = (YhmmQ + YbmmQ)/2.0;

                XdmmQ = Xmil + (XdmmQ - Xmil) - (XdmmQ - Xmil)*zoomF;
                XgmmQ = Xmil - (Xmil - XgmmQ) + (Xmil - XgmmQ)*zoomF;
                YhmmQ = Ymil + (YhmmQ - Ymil) - (YhmmQ - Ymil)*zoomF;
                YbmmQ = Ymil - (Ymil - YbmmQ) + (Ymil - YbmmQ)*zoomF;

                rapixQ = Module1.Xtotpix/(XdmmQ - XgmmQ);
            }

            if (Operators.CompareString(typdess, "LONG", false) == 0)
            {
                XgLsos = XgmmL;
                XdLsos = XdmmL;
                YbLsos = YbmmL;
                YhLsos = YhmmL;
                XpixF = checked(Module1.mouseX2 - Module1.mouseX1);
                XmilF = checked(Module1.mouseX1 + Module1.mouseX2)/2.0/rapixL + XgmmL;
                YmilF = -(checked(Module1.mouseY1 + Module1.mouseY2)/2.0)/rapixL + YhmmL;
                XmilE = (XdmmL - XgmmL)/2.0 + XgmmL;
                YmilE = (YhmmL - YbmmL)/2.0 + YbmmL;

                XgmmL = XgmmL - (XmilE - XmilF);
                XdmmL = XdmmL - (XmilE - XmilF);
                YbmmL = YbmmL - (YmilE - YmilF);
                YhmmL = YhmmL - (YmilE - YmilF);
                zoomF = 1.0 - XpixF/Module1.Xtotpix;

                Xmil = (XdmmL + XgmmL)/2.0;
                Ymil = (YhmmL + YbmmL)/2.0;

                XdmmL = Xmil + (XdmmL - Xmil) - (XdmmL - Xmil)*zoomF;
                XgmmL = Xmil - (Xmil - XgmmL) + (Xmil - XgmmL)*zoomF;
                YhmmL = Ymil + (YhmmL - Ymil) - (YhmmL - Ymil)*zoomF;
                YbmmL = Ymil - (Ymil - YbmmL) + (Ymil - YbmmL)*zoomF;

                rapixL = Module1.Xtotpix/(XdmmL - XgmmL);
            }

            if (Operators.CompareString(typdess, "TRANS", false) == 0)
            {
                XgTsos = XgmmT;
                XdTsos = XdmmT;
                YbTsos = YbmmT;
                YhTsos = YhmmT;
                XpixF = checked(Module1.mouseX2 - Module1.mouseX1);
                XmilF = checked(Module1.mouseX1 + Module1.mouseX2)/2.0/rapixT + XgmmT;
                YmilF = -(checked(Module1.mouseY1 + Module1.mouseY2)/2.0)/rapixT + YhmmT;
                XmilE = (XdmmT - XgmmT)/2.0 + XgmmT;
                YmilE = (YhmmT - YbmmT)/2.0 + YbmmT;

                XgmmT = XgmmT - (XmilE - XmilF);
                XdmmT = XdmmT - (XmilE - XmilF);
                YbmmT = YbmmT - (YmilE - YmilF);
                YhmmT = YhmmT - (YmilE - YmilF);
                zoomF = 1.0 - XpixF/Module1.Xtotpix;

                Xmil = (XdmmT + XgmmT)/2.0;
                Ymil = (YhmmT + YbmmT)/2.0;

                XdmmT = Xmil + (XdmmT - Xmil) - (XdmmT - Xmil)*zoomF;
                XgmmT = Xmil - (Xmil - XgmmT) + (Xmil - XgmmT)*zoomF;
                YhmmT = Ymil + (YhmmT - Ymil) - (YhmmT - Ymil)*zoomF;
                YbmmT = Ymil - (Ymil - YbmmT) + (Ymil - YbmmT)*zoomF;

                rapixT = Module1.Xtotpix/(XdmmT - XgmmT);
            }

            if (Operators.CompareString(typdess, "3D", false) == 0)
            {
                XgSsos = XgmmS;
                XdSsos = XdmmS;
                YbSsos = YbmmS;
                YhSsos = YhmmS;
                XpixF = checked(Module1.mouseX2 - Module1.mouseX1);
                XmilF = checked(Module1.mouseX1 + Module1.mouseX2)/2.0/rapixS + XgmmS;
                YmilF = -(checked(Module1.mouseY1 + Module1.mouseY2)/2.0)/rapixS + YhmmS;
                XmilE = (XdmmS - XgmmS)/2.0 + XgmmS;
                YmilE = (YhmmS - YbmmS)/2.0 + YbmmS;

                XgmmS = XgmmS - (XmilE - XmilF);
                XdmmS = XdmmS - (XmilE - XmilF);
                YbmmS = YbmmS - (YmilE - YmilF);
                YhmmS = YhmmS - (YmilE - YmilF);
                zoomF = 1.0 - XpixF/Module1.Xtotpix;

                Xmil = (XdmmS + XgmmS)/2.0;
                Ymil = (YhmmS + YbmmS)/2.0;

                XdmmS = Xmil + (XdmmS - Xmil) - (XdmmS - Xmil)*zoomF;
                XgmmS = Xmil - (Xmil - XgmmS) + (Xmil - XgmmS)*zoomF;
                YhmmS = Ymil + (YhmmS - Ymil) - (YhmmS - Ymil)*zoomF;
                YbmmS = Ymil - (Ymil - YbmmS) + (Ymil - YbmmS)*zoomF;

                rapixS = Module1.Xtotpix/(XdmmS - XgmmS);
            }

            // Redraws once after the extent change; if `typdess` matches no branch, the extent
            // stays as it was and the redraw still runs.
            regenere();
        }

        /// <summary>
        /// Hover gives `TextBox3` focus, selects its first six characters so typing replaces them,
        /// and records the current value for a later restore.
        /// </summary>
        private void TextBox3_MouseHover(object sender, EventArgs e)
        {
            TextBox3.Focus();
            TextBox3.Select(0, 6);
            // `Conversion.Val` reads the leading number of the text and yields 0 when there is
            // none; the result is rounded to an int.
            ValTB3ori = checked((int) Math.Round(Conversion.Val(TextBox3.Text)));
        }

        private void TextBox3_MouseLeave(object sender, EventArgs e)
        {
            // Leaving the box moves focus to `Button48`, so keystrokes no longer reach `TextBox3`.
            Button48.Focus();
        }

        private void TextBox3_KeyPress(object sender, KeyPressEventArgs e)
        {
            Nascii = Strings.Asc(e.KeyChar);
            // Only Enter commits; other keys are left to the text box.
            if (Nascii == 13)
            {
                try
                {
                    // `Val` returns 0 for text with no leading number, which the range check
                    // rejects; a value beyond the int range makes the checked cast throw and lands
                    // in the catch.
                    ValTB3 = checked((int) Math.Round(Conversion.Val(TextBox3.Text)));
                    // The accepted range is 10 to 900000 inclusive; outside it the text reverts
                    // and nothing is redrawn.
                    if (ValTB3 < 10 | ValTB3 > 900000)
                    {
                        TextBox3.Text = Conversions.ToString(ValTB3ori);
                        return;
                    }
                }
                catch (Exception exception1)
                {
                    // Records the exception in the Visual Basic runtime error state, shows a
                    // message box, restores the text and clears that state before returning.
                    ProjectData.SetProjectError(exception1);
                    Exception ex = exception1;
                    Interaction.MsgBox(" Ce n'est pas une valeur numérique ! ", MsgBoxStyle.OkOnly, "Dorvivel");
                    TextBox3.Text = Conversions.ToString(ValTB3ori);
                    ProjectData.ClearProjectError();
                    return;
                }
                // Only a value in range gets here; focus leaves the box and `regeneretout` runs
                // rather than `regenere`.
                Button48.Focus();
                regeneretout();
            }
        }

        private void NumericUpDown1_ValueChanged(object sender, EventArgs e)
        {
            // Any change of `NumericUpDown1` moves focus off the control and redraws the current
            // view.
            Button48.Focus();
            regenere();
        }

        private void panel1_MouseWheel(object sender, MouseEventArgs e)
        {
            // When `Cadre` equals 1.0, the wheel is ignored.
            if (Cadre == 1.0)
            {
            }
            else
            {
                // The cursor position is stored in `Module1` because `ZoomPlus` and `ZoomMoins`
                // read it from there; `e.X` and `e.Y` are relative to `panel1`.
                Wheel = e.Delta;
                Module1.mouseX = e.X;
                Module1.mouseY = e.Y;
                if (Wheel > 0) ZoomPlus();
                else
                {
                    ZoomMoins();
                }
            }
        }

        /// <summary>
        /// Works like `panel1_MouseWheel`, with coordinates relative to `picturebox1`.
        /// </summary>
        private void picturebox1_Mousewheel(object sender, MouseEventArgs e)
        {
            if (Cadre == 1.0)
            {
            }
            else
            {
                Wheel = e.Delta;
                Module1.mouseX = e.X;
                Module1.mouseY = e.Y;
                if (Wheel > 0) ZoomPlus();
                else
                {
                    ZoomMoins();
                }
            }
        }

        private void Button401_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Zooms in about the world point under the cursor: each edge's distance from that point is
        /// multiplied by 1 - `zoom`, so the point keeps its screen position. Example: `zoom` 0.2,
        /// cursor at X 50 and right edge 100 give a new right edge of 90.
        /// </summary>
        private void ZoomPlus()
        {
            if (Operators.CompareString(typdess, "PLAN", false) == 0)
            {
                // Converts the pixel position to world units using the scale from before the zoom;
                // Y is negated because screen Y grows downward from the top edge.
                Xmil = Module1.mouseX/rapixP + XgmmP;
                Ymil = checked (0 - Module1.mouseY)/rapixP + YhmmP;

                XdmmP = Xmil + (XdmmP - Xmil) - (XdmmP - Xmil)*zoom;
                XgmmP = Xmil - (Xmil - XgmmP) + (Xmil - XgmmP)*zoom;
                YhmmP = Ymil + (YhmmP - Ymil) - (YhmmP - Ymil)*zoom;
                YbmmP = Ymil - (Ymil - YbmmP) + (Ymil - YbmmP)*zoom;
                // The new width is the old one times 1 - `zoom`, so the scale grows by 1/(1 -
                // `zoom`), for example by 1.25 when `zoom` is 0.2.
                rapixP = Module1.Xtotpix/(XdmmP - XgmmP);
                regenere();
            }

            // Each remaining branch holds the same steps for its own view's fields.
            if (Operators.CompareString(typdess, "QQ", false) == 0)
            {
                Xmil = Module1.mouseX/rapixQ + XgmmQ;
                Ymil = checked (0 - Module1.mouseY)/rapixQ + YhmmQ;

                XdmmQ = Xmil + (XdmmQ - Xmil) - (XdmmQ - Xmil)*zoom;
                XgmmQ = Xmil - (Xmil - XgmmQ) + (Xmil - XgmmQ)*zoom;
                YhmmQ = Ymil + (YhmmQ - Ymil) - (YhmmQ - Ymil)*zoom;
                YbmmQ = Ymil - (Ymil - YbmmQ) + (Ymil - YbmmQ)*zoom;
                rapixQ = Module1.Xtotpix/(XdmmQ - XgmmQ);
                regenere();
            }

            if (Operators.CompareString(typdess, "LONG", false) == 0)
            {
                Xmil = Module1.mouseX/rapixL + XgmmL;
                Ymil = checked (0 - Module1.mouseY)/rapixL + YhmmL;

                XdmmL = Xmil + (XdmmL - Xmil) - (XdmmL - Xmil)*zoom;
                XgmmL = Xmil - (Xmil - XgmmL) + (Xmil - XgmmL)*zoom;
                YhmmL = Ymil + (YhmmL - Ymil) - (YhmmL - Ymil)*zoom;
                YbmmL = Ymil - (Ymil - YbmmL) + (Ymil - YbmmL)*zoom;
                rapixL = Module1.Xtotpix/(XdmmL - XgmmL);
                regenere();
            }

            if (Operators.CompareString(typdess, "TRANS", false) == 0)
            {
                Xmil = Module1.mouseX/rapixT + XgmmT;
                Ymil = checked (0 - Module1.mouseY)/rapixT + YhmmT;

                XdmmT = Xmil + (XdmmT - Xmil) - (XdmmT - Xmil)*zoom;
                XgmmT = Xmil - (Xmil - XgmmT) + (Xmil - XgmmT)*zoom;
                YhmmT = Ymil + (YhmmT - Ymil) - (YhmmT - Ymil)*zoom;
                YbmmT = Ymil - (Ymil - YbmmT) + (Ymil - YbmmT)*zoom;
                rapixT = Module1.Xtotpix/(XdmmT - XgmmT);
                regenere();
            }

            if (Operators.CompareString(typdess, "3D", false) == 0)
            {
                Xmil = Module1.mouseX/rapixS + XgmmS;
                Ymil = checked (0 - Module1.mouseY)/rapixS + YhmmS;

                XdmmS = Xmil + (XdmmS - Xmil) - (XdmmS - Xmil)*zoom;
                XgmmS = Xmil - (Xmil - XgmmS) + (Xmil - XgmmS)*zoom;
                YhmmS = Ymil + (YhmmS - Ymil) - (YhmmS - Ymil)*zoom;
                YbmmS = Ymil - (Ymil - YbmmS) + (Ymil - YbmmS)*zoom;
                rapixS = Module1.Xtotpix/(XdmmS - XgmmS);
                regenere();
            }
        }

        /// <summary>
        /// Zooms out the same way with the factor 1 + `zoom`; with `zoom` 0.2, cursor at X 50 and
        /// right edge 100, the edge moves to 110.
        /// </summary>
        private void ZoomMoins()
        {
            if (Operators.CompareString(typdess, "PLAN", false) == 0)
            {
                Xmil = Module1.mouseX/rapixP + XgmmP;
                Ymil = checked (0 - Module1.mouseY)/rapixP + YhmmP;

                // The signs are flipped from `ZoomPlus`, so each edge moves away from the cursor
                // point instead of toward it.
                XdmmP = Xmil + (XdmmP - Xmil) + (XdmmP - Xmil)*zoom;
                XgmmP = Xmil - (Xmil - XgmmP) - (Xmil - XgmmP)*zoom;
                YhmmP = Ymil + (YhmmP - Ymil) + (YhmmP - Ymil)*zoom;
                YbmmP = Ymil - (Ymil - YbmmP) - (Ymil - YbmmP)*zoom;
                rapixP = Module1.Xtotpix/(XdmmP - XgmmP);
                regenere();
            }

            if (Operators.CompareString(typdess, "QQ", false) == 0)
            {
                Xmil = Module1.mouseX/rapixQ + XgmmQ;
                Ymil = checked (0 - Module1.mouseY)/rapixQ + YhmmQ;

                XdmmQ = Xmil + (XdmmQ - Xmil) + (XdmmQ - Xmil)*zoom;
                XgmmQ = Xmil - (Xmil - XgmmQ) - (Xmil - XgmmQ)*zoom;
                YhmmQ = Ymil + (YhmmQ - Ymil) + (YhmmQ - Ymil)*zoom;
                YbmmQ = Ymil - (Ymil - YbmmQ) - (Ymil - YbmmQ)*zoom;
                rapixQ = Module1.Xtotpix/(XdmmQ - XgmmQ);
                regenere();
            }

            if (Operators.CompareString(typdess, "LONG", false) == 0)
            {
                Xmil = Module1.mouseX/rapixL + XgmmL;
                Ymil = checked(0 - Module1.mouseY)/rapixL + YhmmL;

                XdmmL = Xmil + (XdmmL - Xmil) + (XdmmL - Xmil)*zoom;
                XgmmL = Xmil - (Xmil - XgmmL) - (Xmil - XgmmL)*zoom;
                YhmmL = Ymil + (YhmmL - Ymil) + (YhmmL - Ymil)*zoom;
                YbmmL = Ymil - (Ymil - YbmmL) - (Ymil - YbmmL)*zoom;
                rapixL = Module1.Xtotpix/(XdmmL - XgmmL);
                regenere();
            }

            if (Operators.CompareString(typdess, "TRANS", false) == 0)
            {
                Xmil = Module1.mouseX/rapixT + XgmmT;
                Ymil = checked(0 - Module1.mouseY)/rapixT + YhmmT;

                XdmmT = Xmil + (XdmmT - Xmil) + (XdmmT - Xmil)*zoom;
                XgmmT = Xmil - (Xmil - XgmmT) - (Xmil - XgmmT)*zoom;
                YhmmT = Ymil + (YhmmT - Ymil) + (YhmmT - Ymil)*zoom;
                YbmmT = Ymil - (Ymil - YbmmT) - (Ymil - YbmmT)*zoom;
                rapixT = Module1.Xtotpix/(XdmmT - XgmmT);
                regenere();
            }

            if (Operators.CompareString(typdess, "3D", false) == 0)
            {
                Xmil = Module1.mouseX/rapixS + XgmmS;
                Ymil = checked(0 - Module1.mouseY)/rapixS + YhmmS;

                XdmmS = Xmil + (XdmmS - Xmil) + (XdmmS - Xmil)*zoom;
                XgmmS = Xmil - (Xmil - XgmmS) - (Xmil - XgmmS)*zoom;
                YhmmS = Ymil + (YhmmS - Ymil) + (YhmmS - Ymil)*zoom;
                YbmmS = Ymil - (Ymil - YbmmS) - (Ymil - YbmmS)*zoom;
                // As in every branch, only the X width sets the scale, and the Y axis is drawn
                // with the same `rapixS`.
                rapixS = Module1.Xtotpix/(XdmmS - XgmmS);
                regenere();
            }
        }
    }
}
