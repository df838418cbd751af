using System;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Intersection of the infinite lines P1P2 and P3P4 (x1..z4). Trouve = 1 and the point in
        /// Xx, Yy, Zz when they meet (closest points less than 0.1 apart); Trouve = 0 when they are
        /// parallel or skew. x1..z4 are left unchanged.
        /// </summary>
        private void Interlignes_3d()
        {
            double ax = x2 - x1, ay = y2 - y1, az = z2 - z1;
            double bx = x4 - x3, by = y4 - y3, bz = z4 - z3;
            double rx = x1 - x3, ry = y1 - y3, rz = z1 - z3;
            double a = ax * ax + ay * ay + az * az, b = ax * bx + ay * by + az * bz, c = bx * bx + by * by + bz * bz;
            double d = ax * rx + ay * ry + az * rz, e = bx * rx + by * ry + bz * rz;
            double den = a * c - b * b;
            Trouve = 0.0;
            if (a == 0.0 || c == 0.0 || den <= 1E-12 * a * c)
                return;
            double s = (b * e - c * d) / den, t = (a * e - b * d) / den;
            double px = x1 + s * ax, py = y1 + s * ay, pz = z1 + s * az;
            double qx = x3 + t * bx, qy = y3 + t * by, qz = z3 + t * bz;
            if (Math.Sqrt(Math.Pow(px - qx, 2.0) + Math.Pow(py - qy, 2.0) + Math.Pow(pz - qz, 2.0)) > 0.1)
                return;
            Xx = (px + qx) / 2.0;
            Yy = (py + qy) / 2.0;
            Zz = (pz + qz) / 2.0;
            Trouve = 1.0;
        }

        /// <summary>
        /// Intersection of the infinite line P1P2 with the plane through P3, P4, P5. Trouve is reset
        /// to 0, and set to 1 with the point in Xx, Yy, Zz when the line is not parallel to the
        /// plane. P3..P5 are left unchanged.
        /// </summary>
        private void Ligne_plan()
        {
            Trouve = 0.0;
            double nx = (y4 - y3) * (z5 - z3) - (z4 - z3) * (y5 - y3);
            double ny = (z4 - z3) * (x5 - x3) - (x4 - x3) * (z5 - z3);
            double nz = (x4 - x3) * (y5 - y3) - (y4 - y3) * (x5 - x3);
            double dx = x2 - x1, dy = y2 - y1, dz = z2 - z1;
            double den = nx * dx + ny * dy + nz * dz;
            if (Math.Abs(den) <= 1E-9 * Math.Sqrt((nx * nx + ny * ny + nz * nz) * (dx * dx + dy * dy + dz * dz)))
                return;
            double t = (nx * (x3 - x1) + ny * (y3 - y1) + nz * (z3 - z1)) / den;
            Xx = x1 + t * dx;
            Yy = y1 + t * dy;
            Zz = z1 + t * dz;
            Trouve = 1.0;
        }

        /// <summary>
        /// Foot of the perpendicular from P1 onto the plane through P3, P4, P5, in Xx, Yy, Zz. With
        /// aligned P3..P5 there is no plane and the foot is P1 itself. x1..z5 are left unchanged.
        /// </summary>
        private void Perpendi_plan()
        {
            double nx = (y4 - y3) * (z5 - z3) - (z4 - z3) * (y5 - y3);
            double ny = (z4 - z3) * (x5 - x3) - (x4 - x3) * (z5 - z3);
            double nz = (x4 - x3) * (y5 - y3) - (y4 - y3) * (x5 - x3);
            double nn = nx * nx + ny * ny + nz * nz;
            double k = nn == 0.0 ? 0.0 : (nx * (x1 - x3) + ny * (y1 - y3) + nz * (z1 - z3)) / nn;
            Xx = x1 - k * nx;
            Yy = y1 - k * ny;
            Zz = z1 - k * nz;
        }

        /// <summary>
        /// Point j of the second plate outline: Plq2[j] = Plq1[j] + Sensplq * Lgplq * n, with n the
        /// unit normal at vertex j from its neighbours Plq1[j-1] and Plq1[j+1] (the outline wraps).
        /// Trouve = 0 when the three points are aligned or the outline has fewer than 3 points.
        /// </summary>
        private void f66622()
        {
            Trouve = 0.0;
            if (Plq < 3)
                return;
            int jp = j == 1 ? Plq : j - 1, js = j == Plq ? 1 : j + 1;
            double ux = Plq1[j, 1] - Plq1[jp, 1], uy = Plq1[j, 2] - Plq1[jp, 2], uz = Plq1[j, 3] - Plq1[jp, 3];
            double vx = Plq1[js, 1] - Plq1[j, 1], vy = Plq1[js, 2] - Plq1[j, 2], vz = Plq1[js, 3] - Plq1[j, 3];
            double nx = uy * vz - uz * vy, ny = uz * vx - ux * vz, nz = ux * vy - uy * vx;
            double ln = Math.Sqrt(nx * nx + ny * ny + nz * nz);
            if (ln <= 1E-9 * Math.Sqrt((ux * ux + uy * uy + uz * uz) * (vx * vx + vy * vy + vz * vz)))
                return;
            Plq2[j, 1] = Plq1[j, 1] + Sensplq * Lgplq * nx / ln;
            Plq2[j, 2] = Plq1[j, 2] + Sensplq * Lgplq * ny / ln;
            Plq2[j, 3] = Plq1[j, 3] + Sensplq * Lgplq * nz / ln;
            Trouve = 1.0;
        }
    }
}
