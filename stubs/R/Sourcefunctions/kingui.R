# Stand-in for the R source functions of the R folder that KinGUII expects at its "Path to R"
# (no package registry serves them). Written from the scripts KinGUII generates and from what
# KinGUIIResultViewer and KinGUII's Data > Get initial values read back from the .kgo and .kgg.
#
# The optimiser that kingui.control(method, submethod, ...) selects:
#   solnp                                  Rsolnp::solnp
#   Port                                   stats::nlminb (the PORT routines)
#   Marq                                   minpack.lm::nls.lm (Levenberg-Marquardt)
#   Nelder-Mead, BFGS, CG, L-BFGS-B, SANN  stats::optim with that method (only L-BFGS-B keeps
#                                          the bounds itself; for the others the parameters are
#                                          held inside their bounds)
#   any other name, or a method whose package is not installed: the submethod's optimiser, and
#   nlminb when that is not available either.
# The pathway's differential equations are solved with deSolve::ode (odesolver 'lsoda' or 'ode45').

readversion <- function(path) {
  readLines(file.path(path, "version.txt"), warn = FALSE)[1]
}

kingui.control <- function(method = "solnp", submethod = "Port", maxIter = 100,
                           tolerance = 1e-6, odesolver = "lsoda") {
  list(method = method, submethod = submethod, maxIter = maxIter,
       tolerance = tolerance, odesolver = odesolver)
}

# Builds the model from one list per compartment (time, residue, weight, type, its kinetic
# parameters as list(ini, fixed, lower, upper), and to/FF/sink for its outflow).
mkinmod.full <- function(..., inpartri = "default", outpartri = "default") {
  comps <- list(...)
  kinpars <- list(SFO = "k", DFOP = c("k1", "k2", "g"), HS = c("k1", "k2", "tb"),
                  FOMC = c("alpha", "beta"))
  pars <- list()
  addpar <- function(name, p, comp, i = 1)
    pars[[name]] <<- list(ini = p$ini[i], fixed = p$fixed[i] == 1, lower = p$lower[i],
                          upper = p$upper[i], comp = comp)
  for (n in names(comps)) {
    cmp <- comps[[n]]
    if (is.null(cmp$type)) cmp$type <- "SFO"
    if (is.null(cmp$sink)) cmp$sink <- FALSE
    addpar(paste0("M0_", n), cmp$M0, n)
    for (p in kinpars[[cmp$type]]) addpar(paste0(p, "_", n), cmp[[p]], n)
    if (!is.null(cmp$to)) for (i in seq_along(cmp$to))
      addpar(paste0("f_", n, "_to_", cmp$to[i]), cmp$FF, cmp$to[i], i)
    # Without a sink the fractions add up to one: the last one is what the others leave.
    if (!is.null(cmp$to) && !cmp$sink) {
      last <- paste0("f_", n, "_to_", cmp$to[length(cmp$to)])
      pars[[last]]$fixed <- TRUE
      pars[[last]]$derived <- TRUE
    }
    comps[[n]] <- cmp
  }
  obs <- do.call(rbind, lapply(names(comps), function(n) {
    cmp <- comps[[n]]
    w <- if (is.null(cmp$weight)) rep(1, length(cmp$time)) else cmp$weight
    data.frame(time = cmp$time, variable = n, observed = as.numeric(cmp$residue),
               weight = ifelse(is.na(w), 1, w), stringsAsFactors = FALSE)
  }))
  structure(list(comps = comps, pars = pars, obs = obs), class = "kinguimod")
}

# Rate of disappearance of compartment n, as a function of time.
kingui.rate <- function(cmp, n, p) {
  v <- function(x) p[[paste0(x, "_", n)]]
  switch(cmp$type,
         SFO = { k <- v("k"); function(t) k },
         DFOP = {
           k1 <- v("k1"); k2 <- v("k2"); g <- v("g")
           function(t) {
             e1 <- g * exp(-k1 * t); e2 <- (1 - g) * exp(-k2 * t)
             (k1 * e1 + k2 * e2) / (e1 + e2)
           }
         },
         HS = { k1 <- v("k1"); k2 <- v("k2"); tb <- v("tb"); function(t) if (t <= tb) k1 else k2 },
         FOMC = { a <- v("alpha"); b <- v("beta"); function(t) a / (b + t) })
}

# All parameter values, the derived fractions included.
kingui.allpars <- function(model, free) {
  p <- lapply(model$pars, function(x) x$ini)
  p[names(free)] <- as.list(free)
  for (n in names(model$comps)) {
    to <- model$comps[[n]]$to
    if (!is.null(to) && !model$comps[[n]]$sink) {
      fn <- paste0("f_", n, "_to_", to)
      p[[fn[length(fn)]]] <- 1 - sum(unlist(p[fn[-length(fn)]]))
    }
  }
  p
}

kingui.solve <- function(model, free, times, odesolver = "lsoda") {
  p <- kingui.allpars(model, free)
  comps <- model$comps
  n <- names(comps)
  y0 <- sapply(n, function(x) p[[paste0("M0_", x)]])
  rates <- lapply(n, function(x) kingui.rate(comps[[x]], x, p))
  # flow[to, from]: the fraction of what leaves "from" that goes to "to".
  flow <- matrix(0, length(n), length(n), dimnames = list(n, n))
  for (x in n) for (to in comps[[x]]$to) flow[to, x] <- p[[paste0("f_", x, "_to_", to)]]
  deriv <- function(t, y, parms) {
    out <- vapply(rates, function(r) r(t), 0) * y
    list(drop(flow %*% out) - out)
  }
  out <- deSolve::ode(y0, sort(unique(c(0, times))), deriv, NULL, method = odesolver,
                      rtol = 1e-10, atol = 1e-10)
  out[, c("time", n), drop = FALSE]
}

# Observed values, predictions at the sampling times, and weights, one row per data point.
kingui.residuals <- function(model, free, odesolver, weights = NULL) {
  obs <- model$obs
  sol <- kingui.solve(model, free, obs$time, odesolver)
  obs$predicted <- sol[cbind(match(obs$time, sol[, "time"]), match(obs$variable, colnames(sol)))]
  obs$residual <- obs$observed - obs$predicted
  if (!is.null(weights)) obs$weight <- obs$weight * weights[obs$variable]
  obs
}

kingui.optimise <- function(cost, start, lower, upper, ctr, resid = NULL) {
  use <- function(m) switch(m,
    solnp = if (requireNamespace("Rsolnp", quietly = TRUE)) function() {
      r <- Rsolnp::solnp(start, cost, LB = lower, UB = pmin(upper, 1e10),
                         control = list(trace = 0, outer.iter = ctr$maxIter, tol = ctr$tolerance))
      list(par = r$pars, method = "solnp")
    },
    Port = function() {
      r <- nlminb(start, cost, lower = lower, upper = upper,
                  control = list(iter.max = ctr$maxIter, rel.tol = ctr$tolerance))
      list(par = r$par, method = "Port")
    },
    Marq = if (requireNamespace("minpack.lm", quietly = TRUE) && !is.null(resid)) function() {
      r <- minpack.lm::nls.lm(start, lower, upper, resid,
                              control = minpack.lm::nls.lm.control(maxiter = ctr$maxIter, ftol = ctr$tolerance))
      list(par = r$par, method = "Marq")
    },
    "Nelder-Mead" = , BFGS = , CG = , "L-BFGS-B" = , SANN = function() {
      inside <- function(p) pmin(pmax(p, lower), upper)
      r <- optim(start, function(p) cost(inside(p)), method = m,
                 lower = if (m == "L-BFGS-B") lower else -Inf,
                 upper = if (m == "L-BFGS-B") upper else Inf,
                 control = list(maxit = ctr$maxIter, reltol = ctr$tolerance))
      list(par = inside(r$par), method = m)
    },
    NULL)
  f <- use(ctr$method)
  if (is.null(f)) f <- use(ctr$submethod)
  if (is.null(f)) f <- use("Port")
  r <- f()
  names(r$par) <- names(start)
  r
}

# Weighted least squares over the free parameters within their bounds.
kingui.lsfit <- function(model, ctr, weights = NULL, start = NULL) {
  free <- names(Filter(function(x) !x$fixed, model$pars))
  if (is.null(start)) start <- sapply(model$pars[free], function(x) x$ini)
  lower <- sapply(model$pars[free], function(x) x$lower)
  upper <- sapply(model$pars[free], function(x) x$upper)
  resid <- function(p) {
    names(p) <- free
    d <- kingui.residuals(model, p, ctr$odesolver, weights)
    d <- d[!is.na(d$observed), ]
    sqrt(d$weight) * d$residual
  }
  cost <- function(p) {
    r <- tryCatch(resid(p), error = function(e) Inf)
    if (any(!is.finite(r))) 1e300 else sum(r^2)
  }
  r <- kingui.optimise(cost, start, lower, upper, ctr, resid)
  # Covariance from the Jacobian of the weighted residuals at the optimum.
  r0 <- resid(r$par)
  J <- sapply(seq_along(r$par), function(i) {
    h <- 1e-6 * max(abs(r$par[i]), 1e-6)
    p1 <- r$par; p1[i] <- p1[i] + h
    (resid(p1) - r0) / h
  })
  df <- length(r0) - length(free)
  s2 <- sum(r0^2) / df
  cov <- tryCatch(s2 * solve(crossprod(J)), error = function(e)
    matrix(NA_real_, length(free), length(free)))
  dimnames(cov) <- list(free, free)
  list(model = model, par = r$par, cov = cov, df = df, s2 = s2, ctr = ctr,
       methods = r$method, weights = weights)
}

kingui.fit <- function(model, ctr, weights = NULL, start = NULL, quiet = TRUE) {
  fit <- kingui.lsfit(model, ctr, weights, start)
  fit$data <- kingui.residuals(model, fit$par, ctr$odesolver)
  if (!quiet) print(fit$par)
  structure(fit, class = "kingui")
}

mkinfit.full <- function(model, plot = FALSE, plottitle = "", quiet = FALSE,
                         ctr = kingui.control(), ...) {
  kingui.fit(model, ctr, quiet = quiet)
}

# Each compartment's error variance: the mean squared residual of its observed values.
kingui.sigma2 <- function(fit) {
  d <- fit$data[!is.na(fit$data$observed), ]
  pmax(tapply(d$residual^2, d$variable, mean), 1e-10)
}

# Iteratively reweighted least squares: each compartment is weighted by the inverse of its
# residual variance until the variances change by less than the tolerance.
IRLSkinfit.full <- function(model, plot = FALSE, plottitle = "", quiet = FALSE,
                            ctr = kingui.control(),
                            irls.control = list(maxIter = 10, tolerance = 0.001), ...) {
  fit <- kingui.fit(model, ctr, quiet = quiet)
  sigma2 <- NULL
  for (i in seq_len(irls.control$maxIter)) {
    new <- kingui.sigma2(fit)
    done <- !is.null(sigma2) && max(abs(new - sigma2) / sigma2) < irls.control$tolerance
    sigma2 <- new
    if (done) break
    fit <- kingui.fit(model, ctr, weights = 1 / sigma2, start = fit$par, quiet = quiet)
  }
  fit$methods <- c(fit$methods, "IRLS")
  fit
}

# Metropolis sampling of the free parameters, started at the least squares fit when fitstart is
# TRUE, with each compartment's error variance taken from that fit.
mcmckinfit.full <- function(model, ctr = kingui.control(), niter = 50000,
                            outputlength = niter, burninlength = 0, fitstart = TRUE, ...) {
  fit <- kingui.fit(model, ctr)
  free <- names(fit$par)
  lower <- sapply(model$pars[free], function(x) x$lower)
  upper <- sapply(model$pars[free], function(x) x$upper)
  sigma2 <- kingui.sigma2(fit)
  loglik <- function(p) {
    r <- tryCatch(kingui.residuals(model, p, ctr$odesolver), error = function(e) NULL)
    if (is.null(r)) return(-Inf)
    r <- r[!is.na(r$observed), ]
    -sum(r$weight * r$residual^2 / (2 * sigma2[r$variable]))
  }
  p <- if (fitstart) fit$par else sapply(model$pars[free], function(x) x$ini)
  names(p) <- free
  prop <- fit$cov * 2.38^2 / length(p)
  if (any(is.na(prop))) prop <- diag((0.01 * abs(p) + 1e-8)^2, length(p))
  R <- chol(prop + diag(1e-12, length(p)))
  ll <- loglik(p)
  chain <- matrix(NA, niter, length(p), dimnames = list(NULL, free))
  for (i in seq_len(niter)) {
    q <- p + drop(rnorm(length(p)) %*% R)
    if (all(q >= lower & q <= upper)) {
      llq <- loglik(q)
      if (log(runif(1)) < llq - ll) { p <- q; ll <- llq }
    }
    chain[i, ] <- p
  }
  kept <- chain[seq(burninlength + 1, niter), , drop = FALSE]
  kept <- kept[unique(round(seq(1, nrow(kept), length.out = min(outputlength, nrow(kept))))), , drop = FALSE]
  fit$par <- colMeans(kept)
  fit$cov <- cov(kept)
  fit$chain <- kept
  fit$data <- kingui.residuals(model, fit$par, ctr$odesolver)
  fit$methods <- c(fit$methods, "MCMC")
  fit$mcmc <- TRUE
  fit
}

kingui.dt <- function(cmp, n, p, x) {
  v <- function(a) p[[paste0(a, "_", n)]]
  f <- log(100 / (100 - x))
  switch(cmp$type,
         SFO = f / v("k"),
         HS = if (f / v("k1") <= v("tb")) f / v("k1") else v("tb") + (f - v("k1") * v("tb")) / v("k2"),
         FOMC = v("beta") * ((100 / (100 - x))^(1 / v("alpha")) - 1),
         DFOP = {
           left <- function(t) v("g") * exp(-v("k1") * t) + (1 - v("g")) * exp(-v("k2") * t) - (100 - x) / 100
           uniroot(left, c(0, 1), extendInt = "downX")$root
         })
}

summary.kingui <- function(object, cov = TRUE, version = "", ...) {
  m <- object$model
  fx <- function(x, d = 4) formatC(x, digits = d, format = "fg", flag = "#")
  # Each table in one block, as the viewer reads it, however many columns it has.
  tab <- function(df) capture.output(print(df, width = 10000))
  p <- kingui.allpars(m, object$par)
  free <- names(object$par)
  fixed <- setdiff(names(m$pars), free)
  mcmc <- isTRUE(object$mcmc)
  d <- object$data
  obs <- d[!is.na(d$observed), ]
  n.optim <- sapply(names(m$comps), function(n) sum(sapply(m$pars[free], function(x) x$comp == n)))
  chi2 <- function(r, o, np) {
    df <- length(r) - np
    if (df <= 0) return(NA)
    100 * sqrt(sum(r^2) / (mean(o)^2 * qchisq(0.95, df)))
  }
  se <- sqrt(diag(object$cov))
  tval <- object$par / se
  q <- qt(0.975, object$df)
  out <- c(paste0("KinGUII results"), paste("Version:", version),
           if (mcmc) "Methods:MCMC", "", "Equations:")
  for (n in names(m$comps)) {
    eq <- paste0("d_", n, " = - ", if (m$comps[[n]]$type == "SFO") paste0("k_", n) else paste0("k_", n, "(t)"), " * ", n)
    for (x in names(m$comps)) for (to in m$comps[[x]]$to) if (to == n)
      eq <- paste0(eq, " + f_", x, "_to_", n, " * k_", x, " * ", x)
    out <- c(out, paste("[1]", eq))
  }
  out <- c(out, "", "Optimisation method:", capture.output(print(paste(object$methods, collapse = " "))), "",
           "Starting values for optimised parameters:",
           tab(data.frame(initial = sapply(m$pars[free], function(x) x$ini),
                          type = ifelse(grepl("^M0_", free), "state", "deparm"),
                          lower = sapply(m$pars[free], function(x) x$lower),
                          upper = sapply(m$pars[free], function(x) x$upper), row.names = free)), "",
           "Fixed parameter values:",
           if (length(fixed)) tab(data.frame(value = signif(unlist(p[fixed]), 6),
                                             type = ifelse(grepl("^M0_", fixed), "state", "deparm"),
                                             row.names = fixed)) else "None", "",
           "Optimised parameters:")
  if (mcmc) {
    qs <- apply(object$chain, 2, quantile, c(0.025, 0.975))
    est <- data.frame(Estimate = fx(object$par), "Std. Dev" = fx(se), "Lower CI" = fx(qs[1, ]),
                      "Upper CI" = fx(qs[2, ]), check.names = FALSE, row.names = free)
    out <- c(out, tab(est), "---")
  } else {
    pv <- pt(tval, object$df, lower.tail = FALSE)
    est <- data.frame(Estimate = fx(object$par), "Std. Error" = fx(se),
                      "Lower CI" = fx(object$par - q * se), "Upper CI" = fx(object$par + q * se),
                      "Pr(>t)" = format.pval(pv, digits = 3), " " = symnum(pv, corr = FALSE, na = FALSE,
                        cutpoints = c(0, 0.001, 0.01, 0.05, 0.1, 1), symbols = c("***", "**", "*", ".", " ")),
                      check.names = FALSE, row.names = free)
    out <- c(out, tab(est), "---", "Signif. codes:  0 '***' 0.001 '**' 0.01 '*' 0.05 '.' 0.1 ' ' 1")
  }
  out <- c(out, "", paste0("Residual standard error: ", fx(sqrt(object$s2)), " on ", object$df,
                           " degrees of freedom"), "", "Chi2 error levels in percent:")
  chi <- data.frame(err.min = fx(c(chi2(obs$residual, obs$observed, length(free)),
                                   sapply(names(m$comps), function(n)
                                     chi2(obs$residual[obs$variable == n], obs$observed[obs$variable == n], n.optim[n])))),
                    n.optim = c(length(free), n.optim),
                    df = c(nrow(obs) - length(free), table(obs$variable)[names(m$comps)] - n.optim),
                    row.names = c("All data", names(m$comps)))
  out <- c(out, tab(chi), "", "Estimated disappearance times:",
           tab(data.frame(DT50 = fx(sapply(names(m$comps), function(n) kingui.dt(m$comps[[n]], n, p, 50))),
                          DT90 = fx(sapply(names(m$comps), function(n) kingui.dt(m$comps[[n]], n, p, 90))),
                          Kinetic = sapply(m$comps, function(x) x$type), row.names = names(m$comps))), "",
           "Estimated formation fractions:")
  ff <- c()
  for (n in names(m$comps)) {
    to <- m$comps[[n]]$to
    f <- unlist(p[paste0("f_", n, "_to_", to)])
    if (length(to)) ff[paste0(n, "_to_", to)] <- f
    if (m$comps[[n]]$sink) ff[paste0(n, "_to_sink")] <- 1 - sum(f)
  }
  out <- c(out, if (length(ff)) tab(data.frame(ff = fx(ff), row.names = names(ff))) else "None", "")
  stat <- function(o, pr, np) {
    r <- o - pr
    c(Chi2Sigma = sqrt(sum(r^2) / max(length(r) - np, 1)), RMSE = sqrt(mean(r^2)),
      EF = 1 - sum(r^2) / sum((o - mean(o))^2), "R-square" = cor(o, pr)^2)
  }
  st <- rbind(stat(obs$observed, obs$predicted, length(free)),
              t(sapply(names(m$comps), function(n) stat(obs$observed[obs$variable == n],
                                                           obs$predicted[obs$variable == n], n.optim[n]))))
  rownames(st) <- c("All data", names(m$comps))
  out <- c(out, "Additional Statistics:", tab(as.data.frame(apply(st, 2, fx))), "")
  if (cov) out <- c(out, "Parameter correlation:",
                    tab(as.data.frame(apply(suppressWarnings(cov2cor(object$cov)), 2, fx))), "")
  d$weight <- NULL
  out <- c(out, "Data:", capture.output(print(d, row.names = FALSE)))
  structure(list(lines = out), class = "summary.kingui")
}

print.summary.kingui <- function(x, ...) writeLines(x$lines)

list2ascii <- function(x, file) writeLines(capture.output(print(x)), file)

# The fitted curves at 111 times from 0 to 110 % of the last sampling time, tab-separated as
# write.table writes them.
kingraph <- function(fit, file) {
  times <- seq(0, 1.1 * max(fit$data$time), length.out = 111)
  sol <- kingui.solve(fit$model, fit$par, times, fit$ctr$odesolver)
  write.table(as.data.frame(sol), file, sep = "\t")
}

# The MCMC plots. The files take the ending of the device's format; they are drawn as PNG, which
# the viewer reads whatever the ending.
plot.kingui <- function(x, density, correlation, trace, device = "wmf", ...) {
  draw <- function(name, f) {
    png(paste0(name, ".", device), width = 800, height = 800, type = "cairo")
    f()
    dev.off()
  }
  ch <- x$chain
  k <- ncol(ch)
  draw(density, function() {
    par(mfrow = c(ceiling(k / 2), 2))
    for (i in seq_len(k)) plot(density(ch[, i]), main = colnames(ch)[i])
  })
  draw(correlation, function() pairs(ch, pch = "."))
  draw(trace, function() {
    par(mfrow = c(ceiling(k / 2), 2))
    for (i in seq_len(k)) plot(ch[, i], type = "l", main = colnames(ch)[i], ylab = "")
  })
  invisible(x)
}
