/*
 * Maps an azimuth and altitude in T coordinates to D coordinates by interpolating inside a
 * triangle of recorded sample pairs. init sizes two independent sample sets, picked later by the
 * isOpositeMode flag. addPoint stores each sample with copies shifted one turn either way, plus,
 * below altitude 90, mirrored copies at azimuth plus 180 and altitude 180 minus the original, so
 * triangles can span the 0/360 seam. calculate sorts the chosen set by distance from the query,
 * searches for a triangle around it that starts at the nearest sample, and interpolates D values
 * from where the triangle's edges cross the query lines; the triangle it used is kept for get_T1
 * to get_T3. exit zeroes the counts and capacities, so init must run again before samples can be
 * added.
 */
using System.Collections.Generic;

namespace DomeMapPoint_Org
{
    /// <summary>
    /// One sample or result: the T pair is matched against the query and the D pair is the mapped
    /// value. distance is scratch space that calculate fills with the distance from its current
    /// query.
    /// </summary>
    public struct Point
    {
        public double T_az;
        public double T_alt;
        public double D_az;
        public double D_alt;
        public double distance;
        public TPointStatus status;
        public bool PierFlip;
    }

    public enum TPointStatus : byte
    {
        st_None = 0,
        st_Genrated = 1,
        st_StandardProcMaping = 2,
        st_ManualMapped = 3,
        st_Selected = 5
    }

    /// <summary>
    /// Wraps a counter in a reference type, so addPoint can pick one of the two counters into a
    /// local and advance it in place.
    /// </summary>
    public class MyInteger
    {
        public int val;

    }

    public class DomeMapPoint_Dll
    {
        /// <summary>
        /// Sample storage for each mode, with six slots per expected sample because addPoint writes
        /// up to six entries per sample.
        /// </summary>
        private Point[] points_original_normal;
        private Point[] points_original_oposite;
        /// <summary>
        /// Number of slots used in each array, which is the n that calculate searches.
        /// </summary>
        private MyInteger c_normal = new MyInteger();
        private MyInteger c_oposite = new MyInteger();
        /// <summary>
        /// Capacities set by init; addPoint drops a sample unless six slots remain.
        /// </summary>
        private int n_normal;
        private int n_oposite;

        /// <summary>
        /// Edge crossings for the current calculate call: two slots for the query azimuth and two
        /// for the query altitude, with ph_counter and pv_counter pointing at the next free slot.
        /// </summary>
        ContainsProportion[] h_proportions = new ContainsProportion[2];
        ContainsProportion[] v_proportions = new ContainsProportion[2];
        int ph_counter = new int();
        int pv_counter = new int();
        /// <summary>
        /// Triangle used by the last calculate call, read through get_T1 to get_T3; these are
        /// default Points until calculate first runs.
        /// </summary>
        Point T1;
        Point T2;
        Point T3;

        /// <summary>
        /// Sign of the cross product of p0-&gt;p1 and p0-&gt;p2 in the T plane, with azimuth as x:
        /// +1 when p2 is counterclockwise of the line, -1 clockwise, 0 collinear. For example p0
        /// (0,0), p1 (1,0), p2 (0,1) gives cross 1, so +1. -2 is reached only when cross is NaN,
        /// since every comparison then fails.
        /// </summary>
        private int ccw(Point p0, Point p1, Point p2)
        {
            double dx1, dx2, dy1, dy2;
            dx1 = p1.T_az - p0.T_az;
            dx2 = p2.T_az - p0.T_az;
            dy1 = p1.T_alt - p0.T_alt;
            dy2 = p2.T_alt - p0.T_alt;
            double cross = dx1 * dy2 - dy1 * dx2;

            if (cross == 0d)
                return 0;

            if (cross < 0d)
                return -1;

            if (cross > 0d)
                return +1;

            return -2;
        }
        /// <summary>
        /// Returns 1 only when T is strictly on the same side of all three edges, in either
        /// winding. A point on an edge or vertex gives 0, as does any point tested against a
        /// collinear triangle, because one edge then runs the opposite way.
        /// </summary>
        private int contains(Point T1, Point T2, Point T3, Point T)
        {
            int d1 = this.ccw(T1, T2, T);
            int d2 = this.ccw(T2, T3, T);
            int d3 = this.ccw(T3, T1, T);

            return (((d1 == 1) || (d1 == -1)) && (d1 == d2) && (d1 == d3)) ? 1 : 0;
        }

        /// <summary>
        /// Allocates fresh empty arrays and resets both counts, discarding earlier samples. For
        /// example, 10 samples give 60 slots.
        /// </summary>
        public void init(int number_of_points_normal, int number_of_points_oposite)
        {
            c_normal.val = 0;
            n_normal = number_of_points_normal * 2 * 3;//for cilindric accuracy situations
            points_original_normal = new Point[n_normal];

            c_oposite.val = 0;
            n_oposite = number_of_points_oposite * 2 * 3;//for cilindric accuracy situations
            points_original_oposite = new Point[n_oposite];
        }

        /// <summary>
        /// Drops a sample once fewer than six slots remain, even when it would only write three.
        /// </summary>
        public void addPoint(bool isOpositeMode, double T_az, double T_alt, double D_az, double D_alt)
        {
            Point[] points_original;
            MyInteger c;
            int n;
            if (isOpositeMode)
            {
                points_original = points_original_oposite;
                c = c_oposite;
                n = n_oposite;
            }
            else
            {
                points_original = points_original_normal;
                c = c_normal;
                n = n_normal;
            }

            // Shifts D_az by one turn when that brings it closer to T_az, so the pair does not
            // straddle the seam. T_az 350 with D_az 5 becomes D_az 365, since (350-365)^2 = 225 is
            // below 345^2; the second test cannot then undo the first.
            if ((T_az - (D_az + 360.0)) * (T_az - (D_az + 360.0)) < (T_az - D_az) * (T_az - D_az)) D_az = D_az + 360.0;
            if ((T_az - (D_az - 360.0)) * (T_az - (D_az - 360.0)) < (T_az - D_az) * (T_az - D_az)) D_az = D_az - 360.0;

            // Each accepted sample adds three entries, or six when T_alt is below 90, so the count
            // that calculate reads is always a multiple of three.
            if ((c.val + 6) <= n)//for cilindric accuracy situations
            {

                //central
                points_original[c.val].T_az = T_az;
                points_original[c.val].T_alt = T_alt;

                points_original[c.val].D_az = D_az;
                points_original[c.val].D_alt = D_alt;

                points_original[c.val].distance = 0.0;

                // The copies one turn up and one turn down let a query near 0 or 360 find
                // neighbours across the seam.
                c.val = c.val + 1;

                //left
                points_original[c.val].T_az = T_az + 360.0;
                points_original[c.val].T_alt = T_alt;

                points_original[c.val].D_az = D_az + 360.0;
                points_original[c.val].D_alt = D_alt;

                points_original[c.val].distance = 0.0;

                c.val = c.val + 1;

                //right
                points_original[c.val].T_az = T_az - 360.0;
                points_original[c.val].T_alt = T_alt;

                points_original[c.val].D_az = D_az - 360.0;
                points_original[c.val].D_alt = D_alt;

                points_original[c.val].distance = 0.0;

                c.val = c.val + 1;


                // Mirror copies turn both azimuths by 180, subtracting instead when the sum would
                // pass 360, and reflect both altitudes to 180 minus themselves. For example, T_az
                // 200 and T_alt 30 give T_az 20 and T_alt 150. Samples at or above 90 get no
                // mirror.
                if (T_alt < 90)
                {
                    //central
                    if ((T_az + 180.0) > 360.0)
                        points_original[c.val].T_az = T_az - 180.0;
                    else
                        points_original[c.val].T_az = T_az + 180.0;

                    points_original[c.val].T_alt = 180.0 - T_alt;

                    if ((D_az + 180.0) > 360.0)
                        points_original[c.val].D_az = D_az - 180.0;
                    else
                        points_original[c.val].D_az = D_az + 180.0;

                    points_original[c.val].D_alt = 180.0 - D_alt;

                    points_original[c.val].distance = 0.0;

                    c.val = c.val + 1;

                    //left
                    if ((T_az + 180.0) > 360.0)
                        points_original[c.val].T_az = T_az - 180.0 + 360.0;
                    else
                        points_original[c.val].T_az = T_az + 180.0 + 360.0;

                    points_original[c.val].T_alt = 180.0 - T_alt;

                    if ((D_az + 180.0) > 360.0)
                        points_original[c.val].D_az = D_az - 180.0 + 360.0;
                    else
                        points_original[c.val].D_az = D_az + 180.0 + 360.0;

                    points_original[c.val].D_alt = 180.0 - D_alt;

                    points_original[c.val].distance = 0.0;

                    c.val = c.val + 1;

                    //right
                    if ((T_az + 180.0) > 360.0)
                        points_original[c.val].T_az = T_az - 180.0 - 360.0;
                    else
                        points_original[c.val].T_az = T_az + 180.0 - 360.0;

                    points_original[c.val].T_alt = 180.0 - T_alt;

                    if ((D_az + 180.0) > 360.0)
                        points_original[c.val].D_az = D_az - 180.0 - 360.0;
                    else
                        points_original[c.val].D_az = D_az + 180.0 - 360.0;


                    points_original[c.val].D_alt = 180.0 - D_alt;

                    points_original[c.val].distance = 0.0;

                    c.val = c.val + 1;

                }	//for cilindric accuracy situations

            }
        }

        /// <summary>
        /// Keeps the arrays but zeroes capacities, so the six-slot test in addPoint fails and
        /// samples are dropped until init runs again; calculate then reports no data.
        /// </summary>
        public void exit()
        {
            this.ph_counter = 0;
            this.pv_counter = 0;

            this.n_normal = 0;
            this.n_oposite = 0;

            this.c_normal.val = 0;
            this.c_oposite.val = 0;

        }

        /// <summary>
        /// Records where the target azimuth falls along edge T1-T2, as a fraction from T1. For
        /// example, T1.T_az 10, T2.T_az 20 and T 14 gives 0.4. -1 marks no crossing. A crossing
        /// at T2 is left to the edge that starts there, so a vertex is recorded once.
        /// </summary>
        private void h_proportion(Point T, Point T1, Point T2)
        {
            double prop = -1.0;

            if ((T1.T_az <= T.T_az) && (T.T_az < T2.T_az))
                prop = (T.T_az - T1.T_az) / (T2.T_az - T1.T_az);

            if ((T2.T_az < T.T_az) && (T.T_az <= T1.T_az))
                prop = (1 - (T.T_az - T2.T_az) / (T1.T_az - T2.T_az));

            if (prop != -1.0)
            {
                h_proportions[this.ph_counter].T1 = T1;
                h_proportions[this.ph_counter].T2 = T2;
                h_proportions[this.ph_counter].proportion = prop;
                this.ph_counter++;
            }
        }
        /// <summary>
        /// Same as h_proportion but on altitude: the fraction along T1-T2 where the edge reaches
        /// the query altitude, recorded in v_proportions.
        /// </summary>
        private void v_proportion(Point T, Point T1, Point T2)
        {
            double prop = -1.0;

            if ((T1.T_alt <= T.T_alt) && (T.T_alt < T2.T_alt))
                prop = (T.T_alt - T1.T_alt) / (T2.T_alt - T1.T_alt);

            if ((T2.T_alt < T.T_alt) && (T.T_alt <= T1.T_alt))
                prop = (1 - (T.T_alt - T2.T_alt) / (T1.T_alt - T2.T_alt));

            if (prop != -1.0)
            {
                v_proportions[this.pv_counter].T1 = T1;
                v_proportions[this.pv_counter].T2 = T2;
                v_proportions[this.pv_counter].proportion = prop;
                this.pv_counter++;
            }
        }
        /// <summary>
        /// Linearly interpolates the D pair between two samples at fraction prop, e.g. D_az 10 and
        /// 30 at 0.25 gives 15. The T fields and distance stay zero.
        /// </summary>
        private Point calc_D_point_from_proportion(Point D1, Point D2, double prop)
        {
            Point sol = new Point();
            sol.D_az = D1.D_az + (D2.D_az - D1.D_az) * prop;
            sol.D_alt = D1.D_alt + (D2.D_alt - D1.D_alt) * prop;
            return sol;
        }

        /// <summary>
        /// accuracy is the distance within which a single sample is returned directly; radius
        /// limits how far out the search may move the second and third vertices. D_az and D_alt of
        /// -1 signal no samples or no triangle found.
        /// </summary>
        public Point calculate(bool isOpositeMode, double az, double alt, double accuracy, double radius)
        {
            Point sol = new Point();
            sol.T_az = az;
            sol.T_alt = alt;
            sol.D_az = 0.0;
            sol.D_alt = alt;
            sol.distance = 0.0;

            int n = 0;
            this.ph_counter = 0;
            this.pv_counter = 0;

            int first_bar_index = 0;        //indice de la primera barra del triangulo escogido
            double mean_dist = 0.0;
            int F = 0;
            int S = first_bar_index + 1;
            int T = first_bar_index + 2;

            Point[] points;
            if (isOpositeMode)
            {
                n = c_oposite.val;
                points = new Point[n_oposite];
                // points aliases the stored array, so the distance writes and the sort below
                // reorder the stored samples, and later calls start from that order.
                points = points_original_oposite;
            }
            else
            {
                n = c_normal.val;
                points = new Point[n_normal];
                points = points_original_normal;
            }

            // n is the number of entries added, not the capacity set by init. It is zero before
            // any point is added, and after exit.
            if (n == 0)
            {
                sol.D_az = -1.0;
                sol.D_alt = -1.0;
                return sol;
            }

            //DEBO BUSCAR EL TRIANGULO DE PUNTOS EN T MAS CERCANO A AZ y ALT
            for (int i = 0; i < n; i++)
            {
                // Plain Euclidean distance in the T plane, with az and alt weighted equally;
                // shifted and mirrored copies are separate entries, so whichever copy lies nearest
                // counts.
                points[i].distance = System.Math.Sqrt((points[i].T_az - az) * (points[i].T_az - az) + (points[i].T_alt - alt) * (points[i].T_alt - alt));
                // The first point within accuracy is returned, its dome azimuth folded back by one
                // turn as below. All three triangle vertices are set to it, so the getters report a
                // single point.
                if (points[i].distance <= accuracy)
                {
                    Point p0 = points[i];
                    p0.D_az = points[i].D_az < 0.0 ? points[i].D_az + 360.0 : (points[i].D_az > 360.0 ? points[i].D_az - 360.0 : points[i].D_az);
                    p0.D_alt = points[i].D_alt;
                    T = S = F = i;
                    this.T1 = points[F];
                    this.T2 = points[S];
                    this.T3 = points[T];
                    return p0;
                }
                mean_dist += points[i].distance;
            }
            mean_dist = mean_dist / n;

            // Sorts only the n used entries, ascending by distance, so index 0 is the nearest
            // sample. F stays 0, so every triangle tried includes it.
            System.Array.Sort(points, 0, n, new PointComparer());

            F = 0;
            S = F + 1;
            T = F + 2;

            //searching for a convenient triangle
            int exit_p = 0;
            int exit_c = 0;
            // The outer loop walks the second vertex S outward; the inner loop walks the third
            // vertex T forward, skipping S, until the triangle contains the query, T runs out, or
            // T lies beyond radius. The first triangle tried is 0, 1, 2.
            while ((exit_c == 0) && (this.contains(points[F], points[S], points[T], sol) == 0))
            {
                exit_p = 0;
                while ((exit_p == 0) && (this.contains(points[F], points[S], points[T], sol) == 0))
                {
                    if ((T + 1) == S)
                        T = T + 2;
                    else
                        T = T + 1;

                    if ((T >= n) || (points[T].distance > radius))
                        exit_p = 1;
                }
                if ((T < n) && (this.contains(points[F], points[S], points[T], sol) == 1))
                    break;
                S++;
                T = 1;
                if ((S >= n) || (points[S].distance > radius))
                    exit_c = 1;
            }

            // exit_p stays 1 whenever the inner loop last stopped by running out or by passing
            // radius, so such a stop rejects the result even if that triangle contains the query.
            // Only the first triangle, 0, 1, 2, is accepted without a radius test.
            if ((F >= n) || (S >= n) || (T >= n) || (exit_p == 1) || (exit_c == 1))
            {
                sol.D_az = -1.0;
                sol.D_alt = -1.0;
                this.T1 = points[0];
                this.T2 = points[0];
                this.T3 = points[0];
                return sol;
            }

            if (this.contains(points[F], points[S], points[T], sol) == 1)
            {
                double d_az_sol = 0.0;
                double d_alt_sol = 0.0;

                // When all three corners share one dome azimuth, no interpolation is needed for
                // azimuth, and the dome altitude is the telescope altitude as below.
                if ((points[F].D_az == points[S].D_az) && (points[F].D_az == points[T].D_az))
                {
                    d_az_sol = points[F].D_az;
                    d_alt_sol = sol.T_alt;
                }
                else
                {
                    // Finds where the triangle's edges cross the line at the query azimuth. A
                    // point inside gives two crossings, so the third edge is tried only when the
                    // first two did not give both. The v calls do the same on the query altitude.
                    this.h_proportion(sol, points[F], points[S]);
                    this.h_proportion(sol, points[S], points[T]);

                    if (this.ph_counter != 2)
                        this.h_proportion(sol, points[T], points[F]);

                    this.v_proportion(sol, points[F], points[S]);
                    this.v_proportion(sol, points[S], points[T]);

                    if (this.pv_counter != 2)
                        this.v_proportion(sol, points[T], points[F]);


                    int v_i = 0;
                    int h_i = 0;

                    // Each crossing becomes a D point, giving segment h1-h2 from the azimuth line
                    // and v1-v2 from the altitude line. The query maps to where the lines through
                    // these segments meet in the D plane.
                    Point v_solution1 = calc_D_point_from_proportion(v_proportions[v_i].T1, v_proportions[v_i].T2, v_proportions[v_i].proportion);
                    v_i = 1;
                    Point v_solution2 = calc_D_point_from_proportion(v_proportions[v_i].T1, v_proportions[v_i].T2, v_proportions[v_i].proportion);

                    Point h_solution1 = calc_D_point_from_proportion(h_proportions[h_i].T1, h_proportions[h_i].T2, h_proportions[h_i].proportion);

                    h_i = 1;
                    Point h_solution2 = calc_D_point_from_proportion(h_proportions[h_i].T1, h_proportions[h_i].T2, h_proportions[h_i].proportion);


                    // These branches cover parallel lines, both vertical or both horizontal in D,
                    // and segments that shrink to one point, where the general formula below would
                    // divide by zero.
                    if ((h_solution1.D_az == h_solution2.D_az) && (v_solution1.D_az == v_solution2.D_az))
                    {
                        d_az_sol = h_solution1.D_az;
                    }
                    else
                    {
                        if ((v_solution1.D_alt == v_solution2.D_alt) && (h_solution1.D_alt == h_solution2.D_alt))
                        {
                            d_az_sol = v_solution1.D_az;
                        }
                        else
                        {
                            if ((h_solution1.D_az == h_solution2.D_az) && (h_solution1.D_alt == h_solution2.D_alt))
                            {
                                d_az_sol = h_solution1.D_az;
                            }
                            else
                            {
                                if ((v_solution1.D_az == v_solution2.D_az) && (v_solution1.D_alt == v_solution2.D_alt))
                                {
                                    d_az_sol = v_solution1.D_az;
                                }
                                else
                                {
                                    // Azimuth where line h1-h2 meets line v1-v2. Example: h1
                                    // (10,20), h2 (12,40), v1 (5,30), v2 (15,30) give -2200 / -200
                                    // = 11, which is where h1-h2 reaches altitude 30.
                                    d_az_sol = ((v_solution2.D_az - v_solution1.D_az) * (h_solution2.D_az * h_solution1.D_alt - h_solution1.D_az * h_solution2.D_alt) + (v_solution1.D_az * v_solution2.D_alt - v_solution2.D_az * v_solution1.D_alt) * (h_solution2.D_az - h_solution1.D_az)) / ((h_solution1.D_alt - h_solution2.D_alt) * (v_solution2.D_az - v_solution1.D_az) + (v_solution2.D_alt - v_solution1.D_alt) * (h_solution2.D_az - h_solution1.D_az));
                                }
                            }
                        }
                    }


                    // Altitude is read off line v1-v2 at d_az_sol. A vertical v line has no single
                    // value there, so the query altitude is used instead. In the example above the
                    // v line is flat and gives 30.
                    if ((v_solution1.D_az == v_solution2.D_az))
                    {
                        d_alt_sol = sol.T_alt;
                    }
                    else
                    {
                        d_alt_sol = ((v_solution2.D_alt - v_solution1.D_alt) * d_az_sol + v_solution2.D_az * v_solution1.D_alt - v_solution1.D_az * v_solution2.D_alt) / (v_solution2.D_az - v_solution1.D_az);
                    }
                }



                // Folds the azimuth back by at most one turn, e.g. 365 becomes 5 and -10 becomes
                // 350; both 0 and 360 are kept as they are.
                if ((d_az_sol >= 0.0) && (d_az_sol <= 360.0))
                {
                    sol.D_az = d_az_sol;
                }
                else
                {
                    if (d_az_sol < 0.0)
                        sol.D_az = d_az_sol + 360.0;
                    else
                        sol.D_az = d_az_sol - 360.0;
                }

                sol.D_alt = d_alt_sol;
            }
            else
            {
                // Falls back to the nearest sample's D values, and all three vertices become that
                // sample.
                sol.D_az = points[0].D_az;
                sol.D_alt = points[0].D_alt;
                T = S = F = 0;

            }

            this.T1 = points[F];
            this.T2 = points[S];
            this.T3 = points[T];
            return sol;
        }

        /// <summary>
        /// Vertices from the latest calculate call; after a direct hit within accuracy or a failed
        /// search, all three are the same sample.
        /// </summary>
        public Point get_T1()
        {
            return this.T1;
        }

        public Point get_T2()
        {
            return this.T2;
        }

        public Point get_T3()
        {
            return this.T3;
        }

        /// <summary>
        /// Orders by ascending distance; a NaN distance compares equal to everything.
        /// </summary>
        public class PointComparer : IComparer<Point>
        {
            int IComparer<Point>.Compare(Point x, Point y) { return x.distance > y.distance ? +1 : (x.distance < y.distance ? -1 : 0); }
        }
    }

    /// <summary>
    /// One triangle edge and the fraction from T1 at which it crosses the query azimuth or
    /// altitude.
    /// </summary>
    struct ContainsProportion
    {
        public Point T1;
        public Point T2;
        public double proportion;
    }
}
