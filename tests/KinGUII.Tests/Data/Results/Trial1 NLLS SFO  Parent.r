# Trial           : Trial1
# File name       : Trial1 NLLS SFO  Parent.r
# Target path     : /tmp/kgtrial
# Created         : on 15 Dec 2026
#                   at 10:00
#                   by user on HOST(2CPUs)
# KinGUII version : 1.0.0.0
# Comments        : 
# # Trial 1: parent with one metabolite (SFO, k = 0.1, ff = 0.5, kmet = 0.05)

#
# Settings
#

options(warn=-1)
rm(list=ls())
library(mkin)
sourceDir <- function(path, trace = TRUE, ...) {
   for (nm in list.files(path, pattern = "\\.[RrSsQq]$")) {
      if(trace) cat(nm,":")
      source(file.path(path, nm), ...)
      if(trace) cat("\n")
    }
 }


sourceDir('/work/main/stubs/R/Sourcefunctions/')
version <- readversion('/work/main/stubs/R/Sourcefunctions/')


#
# Residue data, pathway and kinetics
#

 Trial1 <- mkinmod.full(
     Parent = list(
       time = c(     0,      1,      3,      7,     14,     28,     56,    100),
    residue = c(100.00,  90.48,  74.08,  49.66,  24.66,   6.08,   0.37,   0.00),
     weight = c(     1,      1,      1,      1,      1,      1,      1,      1),
                     to = c("Met1"),
        FF = list(ini   = c(0.1),
                  fixed = c(0),
                  lower = c(0.0),
                  upper = c(1.0)),
                  sink  = TRUE,
       type = "SFO",
            k = list(ini   = 0.1,
                     fixed = 0,
                     lower = 0.0,
                     upper = Inf),
           M0 = list(ini   = 100,
                     fixed = 0,
                     lower = 0.0,
                     upper = Inf)),
       Met1 = list(
       time = c(    0,     1,     3,     7,    14,    28,    56,   100),
    residue = c( 0.00,  4.64, 11.99, 20.81, 25.00, 18.58,  5.71,  0.67),
     weight = c(    1,     1,     1,     1,     1,     1,     1,     1),
                  sink  = TRUE,
       type = "SFO",
            k = list(ini   = 0.1,
                     fixed = 0,
                     lower = 0.0,
                     upper = Inf),
           M0 = list(ini   = 0,
                     fixed = 1,
                     lower = 0.0,
                     upper = Inf)))

#
# Fit and optimizer
#

  Fit    <- mkinfit.full(
            Trial1,
               plot      = FALSE,
               quiet     = TRUE,
               ctr       = kingui.control(
                               method = 'solnp',
                            submethod = 'Port',
                              maxIter = 100,
                            tolerance = 1E-06,
                            odesolver = 'lsoda'))

#
# Output
#

 list2ascii(
            summary(Fit, cov = TRUE,version=version),
            '/tmp/kgtrial/Trial1 NLLS SFO  Parent.kgo')

   kingraph(Fit,
            '/tmp/kgtrial/Trial1 NLLS SFO  Parent.kgg')


#
# End of R-script
#

